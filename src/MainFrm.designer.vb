Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim KundennummerLabel As System.Windows.Forms.Label
        Dim KundenAnredeLabel As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Dim AnsprechpartnerLabel As System.Windows.Forms.Label
        Dim StrasseLabel As System.Windows.Forms.Label
        Dim PLZLabel As System.Windows.Forms.Label
        Dim OrtLabel As System.Windows.Forms.Label
        Dim TelefonLabel As System.Windows.Forms.Label
        Dim TelefaxLabel As System.Windows.Forms.Label
        Dim MobiltelefonLabel As System.Windows.Forms.Label
        Dim EmailLabel As System.Windows.Forms.Label
        Dim BemerkungLabel As System.Windows.Forms.Label
        Dim AnlagennummerLabel As System.Windows.Forms.Label
        Dim MessortnameLabel As System.Windows.Forms.Label
        Dim StrasseLabel1 As System.Windows.Forms.Label
        Dim PLZLabel1 As System.Windows.Forms.Label
        Dim OrtLabel1 As System.Windows.Forms.Label
        Dim AnsprechpartnerLabel1 As System.Windows.Forms.Label
        Dim TelefonLabel1 As System.Windows.Forms.Label
        Dim TelefaxLabel1 As System.Windows.Forms.Label
        Dim MobiltelefonLabel1 As System.Windows.Forms.Label
        Dim EmailLabel1 As System.Windows.Forms.Label
        Dim BemerkungLabel1 As System.Windows.Forms.Label
        Dim BrennstoffLabel As System.Windows.Forms.Label
        Dim WerksnummerLabel As System.Windows.Forms.Label
        Dim ZählernummerLabel As System.Windows.Forms.Label
        Dim Betriebsdruck_GasLabel As System.Windows.Forms.Label
        Dim Leitungsvolumen_GasLabel As System.Windows.Forms.Label
        Dim Leitungsart_GasLabel As System.Windows.Forms.Label
        Dim Öldruck_ÖlLabel As System.Windows.Forms.Label
        Dim Sprühwinkel_ÖlLabel As System.Windows.Forms.Label
        Dim Düsengröße_ÖlLabel As System.Windows.Forms.Label
        Dim Kessel_HerstellerLabel As System.Windows.Forms.Label
        Dim Kessel_TypLabel As System.Windows.Forms.Label
        Dim Kessel_LeistungLabel As System.Windows.Forms.Label
        Dim Kessel_Leistung_EinheitLabel As System.Windows.Forms.Label
        Dim Kessel_HerstellungsjahrLabel As System.Windows.Forms.Label
        Dim Brenner_HerstellerLabel As System.Windows.Forms.Label
        Dim Brenner_TypLabel As System.Windows.Forms.Label
        Dim Brenner_LeistungLabel As System.Windows.Forms.Label
        Dim Brenner_Leistung_EinheitLabel As System.Windows.Forms.Label
        Dim Brenner_HerstellungsjahrLabel As System.Windows.Forms.Label
        Dim Brenner_ArtikelnummerLabel As System.Windows.Forms.Label
        Dim Brenner_SeriennummerLabel As System.Windows.Forms.Label
        Dim Motor_HerstellerLabel As System.Windows.Forms.Label
        Dim Motor_TypLabel As System.Windows.Forms.Label
        Dim Motor_LeistungLabel As System.Windows.Forms.Label
        Dim Motor_Leistung_EinheitLabel As System.Windows.Forms.Label
        Dim Motor_HerstellungsjahrLabel As System.Windows.Forms.Label
        Dim Motor_ModellnummerLabel As System.Windows.Forms.Label
        Dim Motor_SeriennummerLabel As System.Windows.Forms.Label
        Dim ChartAreaMeasurementsChart As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim LegendMeasurementsChart As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartAreaOnlineChart As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim LegendOnlineChart As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim TitleOnlineChart As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim MessdatenPunktePanel As System.Windows.Forms.Panel
        Dim MessdatenButtonPanel As System.Windows.Forms.FlowLayoutPanel
        Dim OnlineButtonPanel As System.Windows.Forms.Panel
        Dim MessungenButtonPanel As System.Windows.Forms.FlowLayoutPanel
        Me.DAS5DatabaseDataSet = New DAS51.DAS5DatabaseDataSet()
        Me.KundenBindingSource = New DAS51.DAS5BindingSource(Me.components)
        Me.MessorteBindingSource = New DAS51.DAS5BindingSource(Me.components)
        Me.MessungenBindingSource = New DAS51.DAS5BindingSource(Me.components)
        Me.MessdatenBindingSource = New DAS51.DAS5BindingSource(Me.components)
        Me.KundenTableAdapter = New DAS51.DAS5DatabaseDataSetTableAdapters.KundenTableAdapter()
        Me.MessorteTableAdapter = New DAS51.DAS5DatabaseDataSetTableAdapters.MessorteTableAdapter()
        Me.MessungenTableAdapter = New DAS51.DAS5DatabaseDataSetTableAdapters.MessungenTableAdapter()
        Me.MessdatenTableAdapter = New DAS51.DAS5DatabaseDataSetTableAdapters.MessdatenTableAdapter()
        Me.TableAdapterManager = New DAS51.DAS5DatabaseDataSetTableAdapters.TableAdapterManager()
        Me.SekundenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ReadData = New System.ComponentModel.BackgroundWorker()
        Me.DisplayData = New System.ComponentModel.BackgroundWorker()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenbankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EigeneDatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessgerätToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeutschToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrancaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CroatianToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpracheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerlaufsmessungVonKarteEinlesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainProgramMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ÜbertragenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportKundenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PunktmessungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KundenDataGridViewContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KundenSucheToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.KundenBindingNavigatorOwnDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.KundenBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.MessorteBindingNavigatorMessorteDelete = New System.Windows.Forms.ToolStripButton()
        Me.MessorteBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem1 = New System.Windows.Forms.ToolStripButton()
        Me.MessungenBindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.MessungenBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.Kundennummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Anrede = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mobiltelefon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KundenDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessorteDataGridView = New System.Windows.Forms.DataGridView()
        Me.Bemerkung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Techniker = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessungenDataGridView = New System.Windows.Forms.DataGridView()
        Me.DatumUhrzeitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Normiert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.O2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CO_Einheit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NODataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NO_Einheit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NO2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NO2_Einheit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOx_Einheit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SO2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SO2_Einheit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.H2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.H2_Einheit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S6_Einheit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CxHyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Temp_Gas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Temp_Luft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Temp_Kessel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Luftdruck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CO2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LambdaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VerlusteDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EtaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Taupunkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZugDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_CO_U = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Flow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Temp1_DeltaT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Temp2_DeltaT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeriennummerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Einheit1_Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Reserved_N1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Reserved_N2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ölderivat_Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Russzahl_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Russzahl_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Russzahl_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MESSDATENIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MESSUNGIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MESSORTIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KUNDENIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessdatenDataGridView = New System.Windows.Forms.DataGridView()
        Me.ValueName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueDraw = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ValueBigdisplay = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OnlineDataGrid = New System.Windows.Forms.DataGridView()
        KundennummerLabel = New System.Windows.Forms.Label()
        Me.KundennummerTextBox = New System.Windows.Forms.TextBox()
        KundenAnredeLabel = New System.Windows.Forms.Label()
        Me.KundenAnredeComboBox = New System.Windows.Forms.ComboBox()
        NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        AnsprechpartnerLabel = New System.Windows.Forms.Label()
        Me.AnsprechpartnerTextBox = New System.Windows.Forms.TextBox()
        StrasseLabel = New System.Windows.Forms.Label()
        Me.StrasseTextBox = New System.Windows.Forms.TextBox()
        PLZLabel = New System.Windows.Forms.Label()
        Me.PLZTextBox = New System.Windows.Forms.TextBox()
        OrtLabel = New System.Windows.Forms.Label()
        Me.OrtTextBox = New System.Windows.Forms.TextBox()
        TelefonLabel = New System.Windows.Forms.Label()
        Me.TelefonTextBox = New System.Windows.Forms.TextBox()
        TelefaxLabel = New System.Windows.Forms.Label()
        Me.TelefaxTextBox = New System.Windows.Forms.TextBox()
        MobiltelefonLabel = New System.Windows.Forms.Label()
        Me.MobiltelefonTextBox = New System.Windows.Forms.TextBox()
        EmailLabel = New System.Windows.Forms.Label()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        BemerkungLabel = New System.Windows.Forms.Label()
        Me.BemerkungTextBox = New System.Windows.Forms.TextBox()
        Me.BtnAddCustomer = New System.Windows.Forms.Button()
        Me.BtnDelCustomer = New System.Windows.Forms.Button()
        AnlagennummerLabel = New System.Windows.Forms.Label()
        Me.AnlagennummerTextBox = New System.Windows.Forms.TextBox()
        MessortnameLabel = New System.Windows.Forms.Label()
        Me.MessortnameTextBox = New System.Windows.Forms.TextBox()
        Me.WieeigentümerCheckBox = New System.Windows.Forms.CheckBox()
        StrasseLabel1 = New System.Windows.Forms.Label()
        Me.StrasseTextBox1 = New System.Windows.Forms.TextBox()
        PLZLabel1 = New System.Windows.Forms.Label()
        Me.PLZTextBox1 = New System.Windows.Forms.TextBox()
        OrtLabel1 = New System.Windows.Forms.Label()
        Me.OrtTextBox1 = New System.Windows.Forms.TextBox()
        AnsprechpartnerLabel1 = New System.Windows.Forms.Label()
        Me.AnsprechpartnerTextBox1 = New System.Windows.Forms.TextBox()
        TelefonLabel1 = New System.Windows.Forms.Label()
        Me.TelefonTextBox1 = New System.Windows.Forms.TextBox()
        TelefaxLabel1 = New System.Windows.Forms.Label()
        Me.TelefaxTextBox1 = New System.Windows.Forms.TextBox()
        MobiltelefonLabel1 = New System.Windows.Forms.Label()
        Me.MobiltelefonTextBox1 = New System.Windows.Forms.TextBox()
        EmailLabel1 = New System.Windows.Forms.Label()
        Me.EmailTextBox1 = New System.Windows.Forms.TextBox()
        BemerkungLabel1 = New System.Windows.Forms.Label()
        Me.BemerkungTextBox1 = New System.Windows.Forms.TextBox()
        BrennstoffLabel = New System.Windows.Forms.Label()
        Me.BrennstoffComboBox = New System.Windows.Forms.ComboBox()
        WerksnummerLabel = New System.Windows.Forms.Label()
        Me.WerksnummerTextBox = New System.Windows.Forms.TextBox()
        ZählernummerLabel = New System.Windows.Forms.Label()
        Me.ZählernummerTextBox = New System.Windows.Forms.TextBox()
        Betriebsdruck_GasLabel = New System.Windows.Forms.Label()
        Me.Betriebsdruck_GasTextBox = New System.Windows.Forms.TextBox()
        Leitungsvolumen_GasLabel = New System.Windows.Forms.Label()
        Me.Leitungsvolumen_GasComboBox = New System.Windows.Forms.ComboBox()
        Leitungsart_GasLabel = New System.Windows.Forms.Label()
        Me.Leitungsart_GasComboBox = New System.Windows.Forms.ComboBox()
        Öldruck_ÖlLabel = New System.Windows.Forms.Label()
        Me.Öldruck_ÖlTextBox = New System.Windows.Forms.TextBox()
        Sprühwinkel_ÖlLabel = New System.Windows.Forms.Label()
        Me.Sprühwinkel_ÖlTextBox = New System.Windows.Forms.TextBox()
        Düsengröße_ÖlLabel = New System.Windows.Forms.Label()
        Me.Düsengröße_ÖlTextBox = New System.Windows.Forms.TextBox()
        Kessel_HerstellerLabel = New System.Windows.Forms.Label()
        Me.Kessel_HerstellerTextBox = New System.Windows.Forms.TextBox()
        Kessel_TypLabel = New System.Windows.Forms.Label()
        Me.Kessel_TypTextBox = New System.Windows.Forms.TextBox()
        Kessel_LeistungLabel = New System.Windows.Forms.Label()
        Me.Kessel_LeistungTextBox = New System.Windows.Forms.TextBox()
        Kessel_Leistung_EinheitLabel = New System.Windows.Forms.Label()
        Me.Kessel_Leistung_EinheitComboBox = New System.Windows.Forms.ComboBox()
        Kessel_HerstellungsjahrLabel = New System.Windows.Forms.Label()
        Me.Kessel_HerstellungsjahrTextBox = New System.Windows.Forms.TextBox()
        Me.KesselModellnummerLabel = New System.Windows.Forms.Label()
        Me.Kessel_ModellnummerTextBox = New System.Windows.Forms.TextBox()
        Me.Kessel_SernoLabel = New System.Windows.Forms.Label()
        Me.Kessel_SeriennummerTextBox = New System.Windows.Forms.TextBox()
        Me.Kessel_RegnoLabel = New System.Windows.Forms.Label()
        Me.Kessel_ResgistriernummerTextBox = New System.Windows.Forms.TextBox()
        Brenner_HerstellerLabel = New System.Windows.Forms.Label()
        Me.Brenner_HerstellerTextBox = New System.Windows.Forms.TextBox()
        Brenner_TypLabel = New System.Windows.Forms.Label()
        Me.Brenner_TypTextBox = New System.Windows.Forms.TextBox()
        Brenner_LeistungLabel = New System.Windows.Forms.Label()
        Me.Brenner_LeistungTextBox = New System.Windows.Forms.TextBox()
        Brenner_Leistung_EinheitLabel = New System.Windows.Forms.Label()
        Me.Brenner_Leistung_EinheitComboBox = New System.Windows.Forms.ComboBox()
        Brenner_HerstellungsjahrLabel = New System.Windows.Forms.Label()
        Me.Brenner_HerstellungsjahrTextBox = New System.Windows.Forms.TextBox()
        Brenner_ArtikelnummerLabel = New System.Windows.Forms.Label()
        Me.Brenner_ArtikelnummerTextBox = New System.Windows.Forms.TextBox()
        Brenner_SeriennummerLabel = New System.Windows.Forms.Label()
        Me.Brenner_SeriennummerTextBox = New System.Windows.Forms.TextBox()
        Motor_HerstellerLabel = New System.Windows.Forms.Label()
        Me.Motor_HerstellerTextBox = New System.Windows.Forms.TextBox()
        Motor_TypLabel = New System.Windows.Forms.Label()
        Me.Motor_TypTextBox = New System.Windows.Forms.TextBox()
        Motor_LeistungLabel = New System.Windows.Forms.Label()
        Me.Motor_LeistungTextBox = New System.Windows.Forms.TextBox()
        Motor_Leistung_EinheitLabel = New System.Windows.Forms.Label()
        Me.Motor_Leistung_EinheitComboBox = New System.Windows.Forms.ComboBox()
        Motor_HerstellungsjahrLabel = New System.Windows.Forms.Label()
        Me.Motor_HerstellungsjahrTextBox = New System.Windows.Forms.TextBox()
        Motor_ModellnummerLabel = New System.Windows.Forms.Label()
        Me.Motor_ModellnummerTextBox = New System.Windows.Forms.TextBox()
        Motor_SeriennummerLabel = New System.Windows.Forms.Label()
        Me.Motor_SeriennummerTextBox = New System.Windows.Forms.TextBox()
        Me.BtnAddMeasurementplace = New System.Windows.Forms.Button()
        Me.BtnDelMeasurementplace = New System.Windows.Forms.Button()
        Me.MessorteInfoLabel = New System.Windows.Forms.Label()
        Me.MessungenInfoLabel = New System.Windows.Forms.Label()
        Me.MessdatenInfoLabel = New System.Windows.Forms.Label()
        Me.MeasurementsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.OnlineChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chkAllPoints = New System.Windows.Forms.CheckBox()
        Me.PanelPoints = New System.Windows.Forms.Panel()
        Me.btnMedianvalue = New System.Windows.Forms.Button()
        Me.chk3DView = New System.Windows.Forms.CheckBox()
        MessdatenPunktePanel = New System.Windows.Forms.Panel()
        Me.MessdatenGrafischTabPage = New System.Windows.Forms.TabPage()
        Me.MessdatenNumerischTabPage = New System.Windows.Forms.TabPage()
        Me.MessdatenTabControl = New System.Windows.Forms.TabControl()
        Me.ButtonPdfExportPunkt = New System.Windows.Forms.Button()
        Me.ButtonPdfExport = New System.Windows.Forms.Button()
        Me.ButtonWordExport = New System.Windows.Forms.Button()
        MessdatenButtonPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnVerbinden = New System.Windows.Forms.Button()
        Me.btnBreak = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.chkNetworkConnection = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtIpAddress = New System.Windows.Forms.TextBox()
        Me.lblSetup = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblOnlineBrennstoff = New System.Windows.Forms.Label()
        Me.Sekunden = New System.Windows.Forms.Label()
        Me.domainTimeList = New System.Windows.Forms.ComboBox()
        Me.ChkMedian = New System.Windows.Forms.CheckBox()
        Me.ButtonOnlinePdfExport = New System.Windows.Forms.Button()
        Me.ButtonPunktPdfExport = New System.Windows.Forms.Button()
        OnlineButtonPanel = New System.Windows.Forms.Panel()
        Me.OnlineTabpage = New System.Windows.Forms.TabPage()
        Me.chkDisplayMenu = New System.Windows.Forms.CheckBox()
        Me.OnlinePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.BigdisplayTabpage = New System.Windows.Forms.TabPage()
        Me.KundengesamtTabPage = New System.Windows.Forms.TabPage()
        Me.KundenEinzelnTabPage = New System.Windows.Forms.TabPage()
        Me.KundenTabControl = New System.Windows.Forms.TabControl()
        Me.KundenTabPage = New System.Windows.Forms.TabPage()
        Me.MessorteEigentümerTabPage = New System.Windows.Forms.TabPage()
        Me.MessorteInstallationTabPage = New System.Windows.Forms.TabPage()
        Me.MessorteKesselTabPage = New System.Windows.Forms.TabPage()
        Me.MessorteBrennerTabPage = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MessorteEinzelnTabControl = New System.Windows.Forms.TabControl()
        Me.MessorteEinzelnTabPage = New System.Windows.Forms.TabPage()
        Me.MessorteGesamtTabPage = New System.Windows.Forms.TabPage()
        Me.MessorteTabControl = New System.Windows.Forms.TabControl()
        Me.MessorteTabPage = New System.Windows.Forms.TabPage()
        Me.MessungenGesamtTabPage = New System.Windows.Forms.TabPage()
        Me.MessungenTabControl = New System.Windows.Forms.TabControl()
        Me.NeueMessungButton = New System.Windows.Forms.Button()
        Me.ButtonPdfExportPunktMessungen = New System.Windows.Forms.Button()
        MessungenButtonPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.MessungenTabPage = New System.Windows.Forms.TabPage()
        Me.MessdatenTabpage = New System.Windows.Forms.TabPage()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.MainProgramMenuStrip.SuspendLayout()
        Me.MainStatusStrip.SuspendLayout()
        Me.KundenDataGridViewContextMenuStrip.SuspendLayout()
        Me.KundenBindingNavigator.SuspendLayout()
        Me.MessorteBindingNavigator.SuspendLayout()
        Me.MessungenBindingNavigator.SuspendLayout()
        MessdatenPunktePanel.SuspendLayout()
        Me.MessdatenGrafischTabPage.SuspendLayout()
        Me.MessdatenNumerischTabPage.SuspendLayout()
        Me.MessdatenTabControl.SuspendLayout()
        MessdatenButtonPanel.SuspendLayout()
        OnlineButtonPanel.SuspendLayout()
        Me.OnlineTabpage.SuspendLayout()
        Me.OnlinePanel.SuspendLayout()
        Me.BigdisplayTabpage.SuspendLayout()
        Me.KundengesamtTabPage.SuspendLayout()
        Me.KundenEinzelnTabPage.SuspendLayout()
        Me.KundenTabControl.SuspendLayout()
        Me.KundenTabPage.SuspendLayout()
        Me.MessorteEigentümerTabPage.SuspendLayout()
        Me.MessorteInstallationTabPage.SuspendLayout()
        Me.MessorteKesselTabPage.SuspendLayout()
        Me.MessorteBrennerTabPage.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.MessorteEinzelnTabControl.SuspendLayout()
        Me.MessorteEinzelnTabPage.SuspendLayout()
        Me.MessorteGesamtTabPage.SuspendLayout()
        Me.MessorteTabControl.SuspendLayout()
        Me.MessorteTabPage.SuspendLayout()
        Me.MessungenGesamtTabPage.SuspendLayout()
        Me.MessungenTabControl.SuspendLayout()
        MessungenButtonPanel.SuspendLayout()
        Me.MessungenTabPage.SuspendLayout()
        Me.MessdatenTabpage.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        CType(Me.DAS5DatabaseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KundenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessorteBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessungenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessdatenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KundenBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessorteBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessungenBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KundenDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessorteDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessungenDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessdatenDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OnlineDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MeasurementsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OnlineChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DAS5DatabaseDataSet
        '
        Me.DAS5DatabaseDataSet.DataSetName = "DAS5DatabaseDataSet"
        Me.DAS5DatabaseDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'KundenBindingSource
        '
        Me.KundenBindingSource.DataMember = "Kunden"
        Me.KundenBindingSource.DataSource = Me.DAS5DatabaseDataSet
        '
        'MessorteBindingSource
        '
        Me.MessorteBindingSource.DataMember = "FK_Kunden_Messorte"
        Me.MessorteBindingSource.DataSource = Me.KundenBindingSource
        '
        'MessungenBindingSource
        '
        Me.MessungenBindingSource.DataMember = "FK_Messorte_Messungen"
        Me.MessungenBindingSource.DataSource = Me.MessorteBindingSource
        '
        'MessdatenBindingSource
        '
        Me.MessdatenBindingSource.DataMember = "FK_Messungen_Messdaten"
        Me.MessdatenBindingSource.DataSource = Me.MessungenBindingSource
        '
        'KundenTableAdapter
        '
        Me.KundenTableAdapter.ClearBeforeFill = True
        '
        'MessorteTableAdapter
        '
        Me.MessorteTableAdapter.ClearBeforeFill = True
        '
        'MessungenTableAdapter
        '
        Me.MessungenTableAdapter.ClearBeforeFill = True
        '
        'MessdatenTableAdapter
        '
        Me.MessdatenTableAdapter.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.KundenTableAdapter = Me.KundenTableAdapter
        Me.TableAdapterManager.MessdatenTableAdapter = Me.MessdatenTableAdapter
        Me.TableAdapterManager.MessorteTableAdapter = Me.MessorteTableAdapter
        Me.TableAdapterManager.MessungenTableAdapter = Me.MessungenTableAdapter
        Me.TableAdapterManager.UpdateOrder = DAS51.DAS5DatabaseDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        '
        'SekundenTimer
        '
        Me.SekundenTimer.Interval = 1000
        '
        'ReadData
        '
        '
        'DisplayData
        '
        '
        'PrintDocument1
        '
        '
        'PrintDocument2
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Filter = My.Resources.WordFilesFilter
        '
        'SerialPort
        '
        '
        'ToolTip
        '
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DruckenToolStripMenuItem.Text = My.Resources.MenuPrint
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.BeendenToolStripMenuItem.Text = My.Resources.MenuExit
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DruckenToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DateiToolStripMenuItem.Text = My.Resources.MenuFile
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        '
        'DatenbankToolStripMenuItem
        '
        Me.DatenbankToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DatenbankToolStripMenuItem.Text = My.Resources.MenuDatabase
        Me.DatenbankToolStripMenuItem.Name = "DatenbankToolStripMenuItem"
        '
        'EigeneDatenToolStripMenuItem
        '
        Me.EigeneDatenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.EigeneDatenToolStripMenuItem.Text = My.Resources.MenuOwnData
        Me.EigeneDatenToolStripMenuItem.Name = "EigeneDatenToolStripMenuItem"
        '
        'MessgerätToolStripMenuItem
        '
        Me.MessgerätToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.MessgerätToolStripMenuItem.Text = My.Resources.MenuDevice
        Me.MessgerätToolStripMenuItem.Name = "MessgerätToolStripMenuItem"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenbankToolStripMenuItem, Me.EigeneDatenToolStripMenuItem, Me.MessgerätToolStripMenuItem})
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.EinstellungenToolStripMenuItem.Text = My.Resources.MenuSettings
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        '
        'DeutschToolStripMenuItem
        '
        Me.DeutschToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DeutschToolStripMenuItem.Text = My.Resources.LanguageGerman
        Me.DeutschToolStripMenuItem.Name = "DeutschToolStripMenuItem"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.EnglishToolStripMenuItem.Text = My.Resources.LanguageEnglish
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        '
        'FrancaisToolStripMenuItem
        '
        Me.FrancaisToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.FrancaisToolStripMenuItem.Text = My.Resources.LanguageFrench
        Me.FrancaisToolStripMenuItem.Name = "FrancaisToolStripMenuItem"
        '
        'CroatianToolStripMenuItem
        '
        Me.CroatianToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CroatianToolStripMenuItem.Text = My.Resources.LanguageCroatian
        Me.CroatianToolStripMenuItem.Name = "CroatianToolStripMenuItem"
        '
        'SpracheToolStripMenuItem
        '
        Me.SpracheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeutschToolStripMenuItem, Me.EnglishToolStripMenuItem, Me.FrancaisToolStripMenuItem, Me.CroatianToolStripMenuItem})
        Me.SpracheToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SpracheToolStripMenuItem.Text = My.Resources.MenuLanguage
        Me.SpracheToolStripMenuItem.Name = "SpracheToolStripMenuItem"
        '
        'VerlaufsmessungVonKarteEinlesenToolStripMenuItem
        '
        Me.VerlaufsmessungVonKarteEinlesenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.VerlaufsmessungVonKarteEinlesenToolStripMenuItem.Text = My.Resources.MenuReadCard
        Me.VerlaufsmessungVonKarteEinlesenToolStripMenuItem.Name = "VerlaufsmessungVonKarteEinlesenToolStripMenuItem"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.HilfeToolStripMenuItem.Text = My.Resources.MenuHelp
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        '
        'InformationToolStripMenuItem
        '
        Me.InformationToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.InformationToolStripMenuItem.Text = My.Resources.Information
        Me.InformationToolStripMenuItem.Name = "InformationToolStripMenuItem"
        '
        'MainProgramMenuStrip
        '
        Me.MainProgramMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.EinstellungenToolStripMenuItem, Me.SpracheToolStripMenuItem, Me.VerlaufsmessungVonKarteEinlesenToolStripMenuItem, Me.HilfeToolStripMenuItem, Me.InformationToolStripMenuItem})
        Me.MainProgramMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainProgramMenuStrip.Size = New System.Drawing.Size(1100, 24)
        Me.MainProgramMenuStrip.Name = "MainProgramMenuStrip"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        Me.ToolStripStatusLabel1.Text = ""
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'MainStatusStrip
        '
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 698)
        Me.MainStatusStrip.Size = New System.Drawing.Size(1100, 22)
        Me.MainStatusStrip.Name = "MainStatusStrip"
        '
        'ÜbertragenToolStripMenuItem
        '
        Me.ÜbertragenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ÜbertragenToolStripMenuItem.Text = My.Resources.MenuTransfer
        Me.ÜbertragenToolStripMenuItem.Name = "ÜbertragenToolStripMenuItem"
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ImportToolStripMenuItem.Text = My.Resources.MenuImport
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        '
        'ExportKundenToolStripMenuItem
        '
        Me.ExportKundenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ExportKundenToolStripMenuItem.Text = My.Resources.MenuExport
        Me.ExportKundenToolStripMenuItem.Name = "ExportKundenToolStripMenuItem"
        '
        'PunktmessungenToolStripMenuItem
        '
        Me.PunktmessungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportToolStripMenuItem, Me.ExportKundenToolStripMenuItem})
        Me.PunktmessungenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.PunktmessungenToolStripMenuItem.Text = My.Resources.MenuPointMeasurements
        Me.PunktmessungenToolStripMenuItem.Name = "PunktmessungenToolStripMenuItem"
        '
        'KundenDataGridViewContextMenuStrip
        '
        Me.KundenDataGridViewContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÜbertragenToolStripMenuItem, Me.PunktmessungenToolStripMenuItem})
        Me.KundenDataGridViewContextMenuStrip.Size = New System.Drawing.Size(170, 48)
        Me.KundenDataGridViewContextMenuStrip.Name = "KundenDataGridViewContextMenuStrip"
        '
        'KundenSucheToolStripTextBox
        '
        Me.KundenSucheToolStripTextBox.AutoSize = False
        Me.KundenSucheToolStripTextBox.Size = New System.Drawing.Size(150, 23)
        ' Mono sizes a ToolStripTextBox by its text and ignores AutoSize and Size; its box keeps this minimum width.
        Me.KundenSucheToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        Me.KundenSucheToolStripTextBox.ToolTipText = My.Resources.TTCustomerSearch
        Me.KundenSucheToolStripTextBox.Name = "KundenSucheToolStripTextBox"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = My.Resources.NavMoveFirst
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = My.Resources.NavMovePrevious
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = My.Resources.NavPosition
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "/ {0}"
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = My.Resources.NavMoveNext
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = My.Resources.NavMoveLast
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = My.Resources.NavAddNew
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        '
        'KundenBindingNavigatorOwnDeleteItem
        '
        Me.KundenBindingNavigatorOwnDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KundenBindingNavigatorOwnDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.KundenBindingNavigatorOwnDeleteItem.Text = My.Resources.NavDelete
        Me.KundenBindingNavigatorOwnDeleteItem.Name = "KundenBindingNavigatorOwnDeleteItem"
        '
        'KundenBindingNavigator
        '
        Me.KundenBindingNavigator.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.KundenBindingNavigator.BindingSource = Me.KundenBindingSource
        Me.KundenBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.KundenBindingNavigator.CountItemFormat = My.Resources.NavCountFormat
        Me.KundenBindingNavigator.DeleteItem = Nothing
        Me.KundenBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.KundenBindingNavigatorOwnDeleteItem, Me.KundenSucheToolStripTextBox})
        Me.KundenBindingNavigator.Location = New System.Drawing.Point(3, 3)
        Me.KundenBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.KundenBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.KundenBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.KundenBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.KundenBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.KundenBindingNavigator.Size = New System.Drawing.Size(1086, 25)
        Me.KundenBindingNavigator.Name = "KundenBindingNavigator"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = My.Resources.NavMoveFirst
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = My.Resources.NavMovePrevious
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.AccessibleName = My.Resources.NavPosition
        Me.ToolStripTextBox1.AutoSize = False
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(50, 23)
        Me.ToolStripTextBox1.Text = "0"
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel1.Text = "/ {0}"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = My.Resources.NavMoveNext
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = My.Resources.NavMoveLast
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = My.Resources.NavAddNew
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'MessorteBindingNavigatorMessorteDelete
        '
        Me.MessorteBindingNavigatorMessorteDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MessorteBindingNavigatorMessorteDelete.Size = New System.Drawing.Size(23, 22)
        Me.MessorteBindingNavigatorMessorteDelete.Text = My.Resources.NavDelete
        Me.MessorteBindingNavigatorMessorteDelete.Name = "MessorteBindingNavigatorMessorteDelete"
        '
        'MessorteBindingNavigator
        '
        Me.MessorteBindingNavigator.AddNewItem = Me.ToolStripButton1
        Me.MessorteBindingNavigator.BindingSource = Me.MessorteBindingSource
        Me.MessorteBindingNavigator.CountItem = Me.ToolStripLabel1
        Me.MessorteBindingNavigator.CountItemFormat = My.Resources.NavCountFormat
        Me.MessorteBindingNavigator.DeleteItem = Nothing
        Me.MessorteBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.MessorteBindingNavigatorMessorteDelete})
        Me.MessorteBindingNavigator.Location = New System.Drawing.Point(3, 3)
        Me.MessorteBindingNavigator.MoveFirstItem = Me.ToolStripButton2
        Me.MessorteBindingNavigator.MoveLastItem = Me.ToolStripButton5
        Me.MessorteBindingNavigator.MoveNextItem = Me.ToolStripButton4
        Me.MessorteBindingNavigator.MovePreviousItem = Me.ToolStripButton3
        Me.MessorteBindingNavigator.PositionItem = Me.ToolStripTextBox1
        Me.MessorteBindingNavigator.Size = New System.Drawing.Size(1086, 25)
        Me.MessorteBindingNavigator.Name = "MessorteBindingNavigator"
        '
        'BindingNavigatorMoveFirstItem1
        '
        Me.BindingNavigatorMoveFirstItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveFirstItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem1.Text = My.Resources.NavMoveFirst
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem1"
        '
        'BindingNavigatorMovePreviousItem1
        '
        Me.BindingNavigatorMovePreviousItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMovePreviousItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem1.Text = My.Resources.NavMovePrevious
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem1"
        '
        'BindingNavigatorSeparator3
        '
        Me.BindingNavigatorSeparator3.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator3"
        '
        'BindingNavigatorPositionItem1
        '
        Me.BindingNavigatorPositionItem1.AccessibleName = My.Resources.NavPosition
        Me.BindingNavigatorPositionItem1.AutoSize = False
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem1.Text = "/ {0}"
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        '
        'BindingNavigatorSeparator4
        '
        Me.BindingNavigatorSeparator4.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator4"
        '
        'BindingNavigatorMoveNextItem1
        '
        Me.BindingNavigatorMoveNextItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveNextItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem1.Text = My.Resources.NavMoveNext
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem1"
        '
        'BindingNavigatorMoveLastItem1
        '
        Me.BindingNavigatorMoveLastItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveLastItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem1.Text = My.Resources.NavMoveLast
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem1"
        '
        'BindingNavigatorSeparator5
        '
        Me.BindingNavigatorSeparator5.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        '
        'BindingNavigatorAddNewItem1
        '
        Me.BindingNavigatorAddNewItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorAddNewItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem1.Text = My.Resources.NavAddNew
        Me.BindingNavigatorAddNewItem1.Name = "BindingNavigatorAddNewItem1"
        '
        'MessungenBindingNavigatorDeleteItem
        '
        Me.MessungenBindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MessungenBindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.MessungenBindingNavigatorDeleteItem.Text = My.Resources.NavDelete
        Me.MessungenBindingNavigatorDeleteItem.Name = "MessungenBindingNavigatorDeleteItem"
        '
        'MessungenBindingNavigator
        '
        Me.MessungenBindingNavigator.AddNewItem = Me.BindingNavigatorAddNewItem1
        Me.MessungenBindingNavigator.BindingSource = Me.MessungenBindingSource
        Me.MessungenBindingNavigator.CountItem = Me.BindingNavigatorCountItem1
        Me.MessungenBindingNavigator.CountItemFormat = My.Resources.NavCountFormat
        Me.MessungenBindingNavigator.DeleteItem = Nothing
        Me.MessungenBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1, Me.BindingNavigatorSeparator5, Me.BindingNavigatorAddNewItem1, Me.MessungenBindingNavigatorDeleteItem})
        Me.MessungenBindingNavigator.Location = New System.Drawing.Point(3, 3)
        Me.MessungenBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem1
        Me.MessungenBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem1
        Me.MessungenBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem1
        Me.MessungenBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem1
        Me.MessungenBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem1
        Me.MessungenBindingNavigator.Size = New System.Drawing.Size(1086, 25)
        Me.MessungenBindingNavigator.Name = "MessungenBindingNavigator"
        '
        'Kundennummer
        '
        Me.Kundennummer.DataPropertyName = "Kundennummer"
        Me.Kundennummer.HeaderText = "Kundennummer"
        Me.Kundennummer.Name = "Kundennummer"
        '
        'Anrede
        '
        Me.Anrede.DataPropertyName = "Anrede"
        Me.Anrede.HeaderText = "Anrede"
        Me.Anrede.Name = "Anrede"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Name"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "PLZ"
        Me.DataGridViewTextBoxColumn2.HeaderText = "PLZ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ort"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Ort"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Strasse"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Strasse"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ansprechpartner"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Ansprechpartner"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Telefon"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Telefon"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Telefax"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Telefax"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'Mobiltelefon
        '
        Me.Mobiltelefon.DataPropertyName = "Mobiltelefon"
        Me.Mobiltelefon.HeaderText = "Mobiltelefon"
        Me.Mobiltelefon.Name = "Mobiltelefon"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Email"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Email"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Bemerkung"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Bemerkung"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "KUNDENID"
        Me.DataGridViewTextBoxColumn10.HeaderText = "KUNDENID"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'KundenDataGridView
        '
        Me.KundenDataGridView.AllowUserToAddRows = False
        Me.KundenDataGridView.AllowUserToDeleteRows = False
        Me.KundenDataGridView.AutoGenerateColumns = False
        Me.KundenDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.KundenDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Kundennummer, Me.Anrede, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Mobiltelefon, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.KundenDataGridView.DataSource = Me.KundenBindingSource
        Me.KundenDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KundenDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.KundenDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.KundenDataGridView.Size = New System.Drawing.Size(1078, 594)
        Me.KundenDataGridView.ContextMenuStrip = Me.KundenDataGridViewContextMenuStrip
        Me.KundenDataGridView.Name = "KundenDataGridView"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Anlagennummer"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Anlagennummer"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Messortname"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Messortname"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Strasse"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Strasse"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "PLZ"
        Me.DataGridViewTextBoxColumn14.HeaderText = "PLZ"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Ort"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Ort"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Ansprechpartner"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Ansprechpartner"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Telefon"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Telefon"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Telefax"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Telefax"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Mobiltelefon"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Mobiltelefon"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "Email"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Email"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "Bemerkung"
        Me.DataGridViewTextBoxColumn21.HeaderText = "Bemerkung"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "Brennstoff"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Brennstoff"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Werksnummer"
        Me.DataGridViewTextBoxColumn23.HeaderText = "Werksnummer"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "Zählernummer"
        Me.DataGridViewTextBoxColumn24.HeaderText = "Zählernummer"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "Betriebsdruck_Gas"
        Me.DataGridViewTextBoxColumn25.HeaderText = "Betriebsdruck_Gas"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "Leitungsvolumen_Gas"
        Me.DataGridViewTextBoxColumn26.HeaderText = "Leitungsvolumen_Gas"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "Leitungsart_Gas"
        Me.DataGridViewTextBoxColumn27.HeaderText = "Leitungsart_Gas"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "Öldruck_Öl"
        Me.DataGridViewTextBoxColumn28.HeaderText = "Öldruck_Öl"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "Sprühwinkel_Öl"
        Me.DataGridViewTextBoxColumn29.HeaderText = "Sprühwinkel_Öl"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "Düsengröße_Öl"
        Me.DataGridViewTextBoxColumn30.HeaderText = "Düsengröße_Öl"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "Kessel_Hersteller"
        Me.DataGridViewTextBoxColumn31.HeaderText = "Kessel_Hersteller"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "Kessel_Typ"
        Me.DataGridViewTextBoxColumn32.HeaderText = "Kessel_Typ"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "Kessel_Leistung"
        Me.DataGridViewTextBoxColumn33.HeaderText = "Kessel_Leistung"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "Kessel_Leistung_Einheit"
        Me.DataGridViewTextBoxColumn34.HeaderText = "Kessel_Leistung_Einheit"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "Kessel_Herstellungsjahr"
        Me.DataGridViewTextBoxColumn35.HeaderText = "Kessel_Herstellungsjahr"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "Brenner_Hersteller"
        Me.DataGridViewTextBoxColumn36.HeaderText = "Brenner_Hersteller"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "Brenner_Typ"
        Me.DataGridViewTextBoxColumn37.HeaderText = "Brenner_Typ"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "Brenner_Leistung"
        Me.DataGridViewTextBoxColumn38.HeaderText = "Brenner_Leistung"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.DataPropertyName = "Brenner_Leistung_Einheit"
        Me.DataGridViewTextBoxColumn39.HeaderText = "Brenner_Leistung_Einheit"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.DataPropertyName = "Brenner_Herstellungsjahr"
        Me.DataGridViewTextBoxColumn40.HeaderText = "Brenner_Herstellungsjahr"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.DataPropertyName = "Brenner_Artikelnummer"
        Me.DataGridViewTextBoxColumn41.HeaderText = "Brenner_Artikelnummer"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.DataPropertyName = "Brenner_Seriennummer"
        Me.DataGridViewTextBoxColumn42.HeaderText = "Brenner_Seriennummer"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.DataPropertyName = "MESSORTID"
        Me.DataGridViewTextBoxColumn43.HeaderText = "MESSORTID"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.Visible = False
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.DataPropertyName = "KUNDENID"
        Me.DataGridViewTextBoxColumn44.HeaderText = "KUNDENID"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Visible = False
        '
        'MessorteDataGridView
        '
        Me.MessorteDataGridView.AllowUserToAddRows = False
        Me.MessorteDataGridView.AllowUserToDeleteRows = False
        Me.MessorteDataGridView.AutoGenerateColumns = False
        Me.MessorteDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MessorteDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42, Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44})
        Me.MessorteDataGridView.DataSource = Me.MessorteBindingSource
        Me.MessorteDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessorteDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.MessorteDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MessorteDataGridView.Size = New System.Drawing.Size(1078, 594)
        Me.MessorteDataGridView.Name = "MessorteDataGridView"
        '
        'Bemerkung
        '
        Me.Bemerkung.DataPropertyName = "Bemerkung"
        Me.Bemerkung.HeaderText = "Bemerkung"
        Me.Bemerkung.Name = "Bemerkung"
        '
        'Techniker
        '
        Me.Techniker.DataPropertyName = "Techniker"
        Me.Techniker.HeaderText = "Techniker"
        Me.Techniker.Name = "Techniker"
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.DataPropertyName = "Messgerät"
        Me.DataGridViewTextBoxColumn45.HeaderText = "Messgerät"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.DataPropertyName = "StartMessung"
        Me.DataGridViewTextBoxColumn46.HeaderText = "StartMessung"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.DataPropertyName = "TypMessung"
        Me.DataGridViewTextBoxColumn47.HeaderText = "TypMessung"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.DataPropertyName = "EndeMessung"
        Me.DataGridViewTextBoxColumn48.HeaderText = "EndeMessung"
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.DataPropertyName = "MESSUNGID"
        Me.DataGridViewTextBoxColumn49.HeaderText = "MESSUNGID"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.Visible = False
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.DataPropertyName = "MESSORTID"
        Me.DataGridViewTextBoxColumn50.HeaderText = "MESSORTID"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.Visible = False
        '
        'MessungenDataGridView
        '
        Me.MessungenDataGridView.AllowUserToAddRows = False
        Me.MessungenDataGridView.AllowUserToDeleteRows = False
        Me.MessungenDataGridView.AutoGenerateColumns = False
        Me.MessungenDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MessungenDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Bemerkung, Me.Techniker, Me.DataGridViewTextBoxColumn45, Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48, Me.DataGridViewTextBoxColumn49, Me.DataGridViewTextBoxColumn50})
        Me.MessungenDataGridView.DataSource = Me.MessungenBindingSource
        Me.MessungenDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessungenDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.MessungenDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MessungenDataGridView.Size = New System.Drawing.Size(1078, 594)
        Me.MessungenDataGridView.Name = "MessungenDataGridView"
        '
        'DatumUhrzeitDataGridViewTextBoxColumn
        '
        Me.DatumUhrzeitDataGridViewTextBoxColumn.DataPropertyName = "DatumUhrzeit"
        Me.DatumUhrzeitDataGridViewTextBoxColumn.HeaderText = My.Resources.ColDatumUhrzeit
        Me.DatumUhrzeitDataGridViewTextBoxColumn.Name = "DatumUhrzeitDataGridViewTextBoxColumn"
        '
        'Normiert
        '
        Me.Normiert.DataPropertyName = "Normiert"
        Me.Normiert.HeaderText = My.Resources.ColNormiert
        Me.Normiert.Name = "Normiert"
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.DataPropertyName = "Brennstoff_Text"
        Me.DataGridViewTextBoxColumn52.HeaderText = My.Resources.ColBrennstoff_Text
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        '
        'O2DataGridViewTextBoxColumn
        '
        Me.O2DataGridViewTextBoxColumn.DataPropertyName = "O2"
        Me.O2DataGridViewTextBoxColumn.HeaderText = My.Resources.O2
        Me.O2DataGridViewTextBoxColumn.Name = "O2DataGridViewTextBoxColumn"
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.DataPropertyName = "O2_Bezug"
        Me.DataGridViewTextBoxColumn51.HeaderText = My.Resources.O2Bezug
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        '
        'CODataGridViewTextBoxColumn
        '
        Me.CODataGridViewTextBoxColumn.DataPropertyName = "CO"
        Me.CODataGridViewTextBoxColumn.HeaderText = My.Resources.CO
        Me.CODataGridViewTextBoxColumn.Name = "CODataGridViewTextBoxColumn"
        '
        'CO_Einheit1
        '
        Me.CO_Einheit1.DataPropertyName = "CO_Einheit1"
        Me.CO_Einheit1.HeaderText = My.Resources.COEinheit1
        Me.CO_Einheit1.Name = "CO_Einheit1"
        '
        'NODataGridViewTextBoxColumn
        '
        Me.NODataGridViewTextBoxColumn.DataPropertyName = "NO"
        Me.NODataGridViewTextBoxColumn.HeaderText = My.Resources.NO
        Me.NODataGridViewTextBoxColumn.Name = "NODataGridViewTextBoxColumn"
        '
        'NO_Einheit1
        '
        Me.NO_Einheit1.DataPropertyName = "NO_Einheit1"
        Me.NO_Einheit1.HeaderText = My.Resources.NOEinheit1
        Me.NO_Einheit1.Name = "NO_Einheit1"
        '
        'NO2DataGridViewTextBoxColumn
        '
        Me.NO2DataGridViewTextBoxColumn.DataPropertyName = "NO2"
        Me.NO2DataGridViewTextBoxColumn.HeaderText = My.Resources.NO2
        Me.NO2DataGridViewTextBoxColumn.Name = "NO2DataGridViewTextBoxColumn"
        '
        'NO2_Einheit1
        '
        Me.NO2_Einheit1.DataPropertyName = "NO2_Einheit1"
        Me.NO2_Einheit1.HeaderText = My.Resources.NO2Einheit1
        Me.NO2_Einheit1.Name = "NO2_Einheit1"
        '
        'NOx_Einheit1
        '
        Me.NOx_Einheit1.DataPropertyName = "NOx_Einheit1"
        Me.NOx_Einheit1.HeaderText = My.Resources.NOxEinheit1
        Me.NOx_Einheit1.Name = "NOx_Einheit1"
        '
        'SO2DataGridViewTextBoxColumn
        '
        Me.SO2DataGridViewTextBoxColumn.DataPropertyName = "SO2"
        Me.SO2DataGridViewTextBoxColumn.HeaderText = My.Resources.SO2
        Me.SO2DataGridViewTextBoxColumn.Name = "SO2DataGridViewTextBoxColumn"
        '
        'SO2_Einheit1
        '
        Me.SO2_Einheit1.DataPropertyName = "SO2_Einheit1"
        Me.SO2_Einheit1.HeaderText = My.Resources.SO2Einheit1
        Me.SO2_Einheit1.Name = "SO2_Einheit1"
        '
        'H2
        '
        Me.H2.DataPropertyName = "H2"
        Me.H2.HeaderText = "H2"
        Me.H2.Name = "H2"
        '
        'H2_Einheit1
        '
        Me.H2_Einheit1.DataPropertyName = "H2_Einheit1"
        Me.H2_Einheit1.HeaderText = "H2_Einheit1"
        Me.H2_Einheit1.Name = "H2_Einheit1"
        '
        'S6
        '
        Me.S6.DataPropertyName = "S6"
        Me.S6.HeaderText = "S6"
        Me.S6.Name = "S6"
        '
        'S6_Einheit1
        '
        Me.S6_Einheit1.DataPropertyName = "S6_Einheit1"
        Me.S6_Einheit1.HeaderText = "S6_Einheit1"
        Me.S6_Einheit1.Name = "S6_Einheit1"
        '
        'CxHyDataGridViewTextBoxColumn
        '
        Me.CxHyDataGridViewTextBoxColumn.DataPropertyName = "CxHy"
        Me.CxHyDataGridViewTextBoxColumn.HeaderText = "CxHy"
        Me.CxHyDataGridViewTextBoxColumn.Name = "CxHyDataGridViewTextBoxColumn"
        '
        'DGV_Temp_Gas
        '
        Me.DGV_Temp_Gas.DataPropertyName = "Temp_Gas"
        Me.DGV_Temp_Gas.HeaderText = My.Resources.TempGas
        Me.DGV_Temp_Gas.Name = "DGV_Temp_Gas"
        '
        'DGV_Temp_Luft
        '
        Me.DGV_Temp_Luft.DataPropertyName = "Temp_Luft"
        Me.DGV_Temp_Luft.HeaderText = My.Resources.TempAir
        Me.DGV_Temp_Luft.Name = "DGV_Temp_Luft"
        '
        'DGV_Temp_Kessel
        '
        Me.DGV_Temp_Kessel.DataPropertyName = "Temp_Kessel"
        Me.DGV_Temp_Kessel.HeaderText = My.Resources.TempBoiler
        Me.DGV_Temp_Kessel.Name = "DGV_Temp_Kessel"
        '
        'Luftdruck
        '
        Me.Luftdruck.DataPropertyName = "Luftdruck"
        Me.Luftdruck.HeaderText = My.Resources.ColLuftdruck
        Me.Luftdruck.Name = "Luftdruck"
        '
        'CO2DataGridViewTextBoxColumn
        '
        Me.CO2DataGridViewTextBoxColumn.DataPropertyName = "CO2"
        Me.CO2DataGridViewTextBoxColumn.HeaderText = "CO2"
        Me.CO2DataGridViewTextBoxColumn.Name = "CO2DataGridViewTextBoxColumn"
        '
        'LambdaDataGridViewTextBoxColumn
        '
        Me.LambdaDataGridViewTextBoxColumn.DataPropertyName = "Lambda"
        Me.LambdaDataGridViewTextBoxColumn.HeaderText = "Lambda"
        Me.LambdaDataGridViewTextBoxColumn.Name = "LambdaDataGridViewTextBoxColumn"
        '
        'VerlusteDataGridViewTextBoxColumn
        '
        Me.VerlusteDataGridViewTextBoxColumn.DataPropertyName = "Verluste"
        Me.VerlusteDataGridViewTextBoxColumn.HeaderText = My.Resources.ColVerluste
        Me.VerlusteDataGridViewTextBoxColumn.Name = "VerlusteDataGridViewTextBoxColumn"
        '
        'EtaDataGridViewTextBoxColumn
        '
        Me.EtaDataGridViewTextBoxColumn.DataPropertyName = "Eta"
        Me.EtaDataGridViewTextBoxColumn.HeaderText = "Eta"
        Me.EtaDataGridViewTextBoxColumn.Name = "EtaDataGridViewTextBoxColumn"
        '
        'DGV_Taupunkt
        '
        Me.DGV_Taupunkt.DataPropertyName = "Taupunkt"
        Me.DGV_Taupunkt.HeaderText = My.Resources.Taupunkt
        Me.DGV_Taupunkt.Name = "DGV_Taupunkt"
        '
        'ZugDataGridViewTextBoxColumn
        '
        Me.ZugDataGridViewTextBoxColumn.DataPropertyName = "Zug"
        Me.ZugDataGridViewTextBoxColumn.HeaderText = My.Resources.ColZug
        Me.ZugDataGridViewTextBoxColumn.Name = "ZugDataGridViewTextBoxColumn"
        '
        'DGV_CO_U
        '
        Me.DGV_CO_U.DataPropertyName = "CO_Umgebung"
        Me.DGV_CO_U.HeaderText = My.Resources.ColCO_Umgebung
        Me.DGV_CO_U.Name = "DGV_CO_U"
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.DataPropertyName = "O2_Ring"
        Me.DataGridViewTextBoxColumn58.HeaderText = "O2_Ring"
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        '
        'Flow
        '
        Me.Flow.DataPropertyName = "Flow"
        Me.Flow.HeaderText = My.Resources.ColFlow
        Me.Flow.Name = "Flow"
        '
        'DGV_Temp1_DeltaT
        '
        Me.DGV_Temp1_DeltaT.DataPropertyName = "Temp1_DeltaT"
        Me.DGV_Temp1_DeltaT.HeaderText = "T1 delta T"
        Me.DGV_Temp1_DeltaT.Name = "DGV_Temp1_DeltaT"
        '
        'DGV_Temp2_DeltaT
        '
        Me.DGV_Temp2_DeltaT.DataPropertyName = "Temp2_DeltaT"
        Me.DGV_Temp2_DeltaT.HeaderText = "T2 delta T"
        Me.DGV_Temp2_DeltaT.Name = "DGV_Temp2_DeltaT"
        '
        'SeriennummerDataGridViewTextBoxColumn
        '
        Me.SeriennummerDataGridViewTextBoxColumn.DataPropertyName = "Seriennummer"
        Me.SeriennummerDataGridViewTextBoxColumn.HeaderText = My.Resources.ColSeriennummer
        Me.SeriennummerDataGridViewTextBoxColumn.Name = "SeriennummerDataGridViewTextBoxColumn"
        '
        'Einheit1_Index
        '
        Me.Einheit1_Index.DataPropertyName = "Einheit1_Index"
        Me.Einheit1_Index.HeaderText = My.Resources.Einheit1Index
        Me.Einheit1_Index.Name = "Einheit1_Index"
        '
        'Reserved_N1
        '
        Me.Reserved_N1.DataPropertyName = "Reserved_N1"
        Me.Reserved_N1.HeaderText = My.Resources.ColReserved_N1
        Me.Reserved_N1.Name = "Reserved_N1"
        '
        'Reserved_N2
        '
        Me.Reserved_N2.DataPropertyName = "Reserved_N2"
        Me.Reserved_N2.HeaderText = My.Resources.ColReserved_N2
        Me.Reserved_N2.Name = "Reserved_N2"
        '
        'Ölderivat_Index
        '
        Me.Ölderivat_Index.DataPropertyName = "Ölderivat_Index"
        Me.Ölderivat_Index.HeaderText = My.Resources.ColOelderivat_Index
        Me.Ölderivat_Index.Name = "Ölderivat_Index"
        '
        'DGV_Russzahl_1
        '
        Me.DGV_Russzahl_1.DataPropertyName = "Russzahl_1"
        Me.DGV_Russzahl_1.HeaderText = My.Resources.ColRusszahl_1
        Me.DGV_Russzahl_1.Name = "DGV_Russzahl_1"
        '
        'DGV_Russzahl_2
        '
        Me.DGV_Russzahl_2.DataPropertyName = "Russzahl_2"
        Me.DGV_Russzahl_2.HeaderText = My.Resources.ColRusszahl_2
        Me.DGV_Russzahl_2.Name = "DGV_Russzahl_2"
        '
        'DGV_Russzahl_3
        '
        Me.DGV_Russzahl_3.DataPropertyName = "Russzahl_3"
        Me.DGV_Russzahl_3.HeaderText = My.Resources.ColRusszahl_3
        Me.DGV_Russzahl_3.Name = "DGV_Russzahl_3"
        '
        'MESSDATENIDDataGridViewTextBoxColumn
        '
        Me.MESSDATENIDDataGridViewTextBoxColumn.DataPropertyName = "MESSDATENID"
        Me.MESSDATENIDDataGridViewTextBoxColumn.HeaderText = "MESSDATENID"
        Me.MESSDATENIDDataGridViewTextBoxColumn.Name = "MESSDATENIDDataGridViewTextBoxColumn"
        Me.MESSDATENIDDataGridViewTextBoxColumn.Visible = False
        '
        'MESSUNGIDDataGridViewTextBoxColumn
        '
        Me.MESSUNGIDDataGridViewTextBoxColumn.DataPropertyName = "MESSUNGID"
        Me.MESSUNGIDDataGridViewTextBoxColumn.HeaderText = "MESSUNGID"
        Me.MESSUNGIDDataGridViewTextBoxColumn.Name = "MESSUNGIDDataGridViewTextBoxColumn"
        Me.MESSUNGIDDataGridViewTextBoxColumn.Visible = False
        '
        'MESSORTIDDataGridViewTextBoxColumn
        '
        Me.MESSORTIDDataGridViewTextBoxColumn.DataPropertyName = "MESSORTID"
        Me.MESSORTIDDataGridViewTextBoxColumn.HeaderText = "MESSORTID"
        Me.MESSORTIDDataGridViewTextBoxColumn.Name = "MESSORTIDDataGridViewTextBoxColumn"
        Me.MESSORTIDDataGridViewTextBoxColumn.Visible = False
        '
        'KUNDENIDDataGridViewTextBoxColumn
        '
        Me.KUNDENIDDataGridViewTextBoxColumn.DataPropertyName = "KUNDENID"
        Me.KUNDENIDDataGridViewTextBoxColumn.HeaderText = "KUNDENID"
        Me.KUNDENIDDataGridViewTextBoxColumn.Name = "KUNDENIDDataGridViewTextBoxColumn"
        Me.KUNDENIDDataGridViewTextBoxColumn.Visible = False
        '
        'MessdatenDataGridView
        '
        Me.MessdatenDataGridView.AllowUserToAddRows = False
        Me.MessdatenDataGridView.AllowUserToDeleteRows = False
        Me.MessdatenDataGridView.AutoGenerateColumns = False
        Me.MessdatenDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MessdatenDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DatumUhrzeitDataGridViewTextBoxColumn, Me.Normiert, Me.DataGridViewTextBoxColumn52, Me.O2DataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn51, Me.CODataGridViewTextBoxColumn, Me.CO_Einheit1, Me.NODataGridViewTextBoxColumn, Me.NO_Einheit1, Me.NO2DataGridViewTextBoxColumn, Me.NO2_Einheit1, Me.NOx_Einheit1, Me.SO2DataGridViewTextBoxColumn, Me.SO2_Einheit1, Me.H2, Me.H2_Einheit1, Me.S6, Me.S6_Einheit1, Me.CxHyDataGridViewTextBoxColumn, Me.DGV_Temp_Gas, Me.DGV_Temp_Luft, Me.DGV_Temp_Kessel, Me.Luftdruck, Me.CO2DataGridViewTextBoxColumn, Me.LambdaDataGridViewTextBoxColumn, Me.VerlusteDataGridViewTextBoxColumn, Me.EtaDataGridViewTextBoxColumn, Me.DGV_Taupunkt, Me.ZugDataGridViewTextBoxColumn, Me.DGV_CO_U, Me.DataGridViewTextBoxColumn58, Me.Flow, Me.DGV_Temp1_DeltaT, Me.DGV_Temp2_DeltaT, Me.SeriennummerDataGridViewTextBoxColumn, Me.Einheit1_Index, Me.Reserved_N1, Me.Reserved_N2, Me.Ölderivat_Index, Me.DGV_Russzahl_1, Me.DGV_Russzahl_2, Me.DGV_Russzahl_3, Me.MESSDATENIDDataGridViewTextBoxColumn, Me.MESSUNGIDDataGridViewTextBoxColumn, Me.MESSORTIDDataGridViewTextBoxColumn, Me.KUNDENIDDataGridViewTextBoxColumn})
        Me.MessdatenDataGridView.DataSource = Me.MessdatenBindingSource
        Me.MessdatenDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessdatenDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.MessdatenDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MessdatenDataGridView.Size = New System.Drawing.Size(1078, 594)
        Me.MessdatenDataGridView.Name = "MessdatenDataGridView"
        '
        'ValueName
        '
        Me.ValueName.HeaderText = My.Resources.ColValueName
        Me.ValueName.Name = "ValueName"
        '
        'ValueValue
        '
        Me.ValueValue.HeaderText = My.Resources.ColValueValue
        Me.ValueValue.Name = "ValueValue"
        '
        'ValueUnit
        '
        Me.ValueUnit.HeaderText = My.Resources.ColValueUnit
        Me.ValueUnit.Name = "ValueUnit"
        '
        'ValueDraw
        '
        Me.ValueDraw.HeaderText = My.Resources.ColValueDraw
        Me.ValueDraw.Name = "ValueDraw"
        '
        'ValueBigdisplay
        '
        Me.ValueBigdisplay.HeaderText = My.Resources.ColValueBigDisplay
        Me.ValueBigdisplay.Name = "ValueBigDisplay"
        '
        'OnlineDataGrid
        '
        Me.OnlineDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OnlineDataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ValueName, Me.ValueValue, Me.ValueUnit, Me.ValueDraw, Me.ValueBigdisplay})
        Me.OnlineDataGrid.Dock = System.Windows.Forms.DockStyle.Left
        Me.OnlineDataGrid.Location = New System.Drawing.Point(3, 3)
        Me.OnlineDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.OnlineDataGrid.Size = New System.Drawing.Size(460, 540)
        Me.OnlineDataGrid.AllowUserToAddRows = False
        Me.OnlineDataGrid.AllowUserToDeleteRows = False
        Me.OnlineDataGrid.ReadOnly = True
        Me.OnlineDataGrid.RowHeadersVisible = False
        Me.OnlineDataGrid.Name = "OnlineDataGrid"
        '
        'KundennummerLabel
        '
        KundennummerLabel.AutoSize = True
        KundennummerLabel.Location = New System.Drawing.Point(15, 18)
        KundennummerLabel.Text = My.Resources.ColKundennummer
        KundennummerLabel.Name = "KundennummerLabel"
        '
        'KundennummerTextBox
        '
        Me.KundennummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Kundennummer", True))
        Me.KundennummerTextBox.Location = New System.Drawing.Point(185, 15)
        Me.KundennummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.KundennummerTextBox.Name = "KundennummerTextBox"
        '
        'KundenAnredeLabel
        '
        KundenAnredeLabel.AutoSize = True
        KundenAnredeLabel.Location = New System.Drawing.Point(15, 45)
        KundenAnredeLabel.Text = My.Resources.ColAnrede
        KundenAnredeLabel.Name = "KundenAnredeLabel"
        '
        'KundenAnredeComboBox
        '
        Me.KundenAnredeComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Anrede", True))
        Me.KundenAnredeComboBox.FormattingEnabled = True
        Me.KundenAnredeComboBox.Items.AddRange(New Object() {My.Resources.SalutationMr, My.Resources.SalutationMrs, My.Resources.SalutationCompany})
        Me.KundenAnredeComboBox.Location = New System.Drawing.Point(185, 42)
        Me.KundenAnredeComboBox.Size = New System.Drawing.Size(300, 21)
        Me.KundenAnredeComboBox.Name = "KundenAnredeComboBox"
        '
        'NameLabel
        '
        NameLabel.AutoSize = True
        NameLabel.Location = New System.Drawing.Point(15, 72)
        NameLabel.Text = My.Resources.ColName
        NameLabel.Name = "NameLabel"
        '
        'NameTextBox
        '
        Me.NameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Name", True))
        Me.NameTextBox.Location = New System.Drawing.Point(185, 69)
        Me.NameTextBox.Size = New System.Drawing.Size(300, 20)
        Me.NameTextBox.Name = "NameTextBox"
        '
        'AnsprechpartnerLabel
        '
        AnsprechpartnerLabel.AutoSize = True
        AnsprechpartnerLabel.Location = New System.Drawing.Point(15, 99)
        AnsprechpartnerLabel.Text = My.Resources.ColAnsprechpartner
        AnsprechpartnerLabel.Name = "AnsprechpartnerLabel"
        '
        'AnsprechpartnerTextBox
        '
        Me.AnsprechpartnerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Ansprechpartner", True))
        Me.AnsprechpartnerTextBox.Location = New System.Drawing.Point(185, 96)
        Me.AnsprechpartnerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.AnsprechpartnerTextBox.Name = "AnsprechpartnerTextBox"
        '
        'StrasseLabel
        '
        StrasseLabel.AutoSize = True
        StrasseLabel.Location = New System.Drawing.Point(15, 126)
        StrasseLabel.Text = My.Resources.ColStrasse
        StrasseLabel.Name = "StrasseLabel"
        '
        'StrasseTextBox
        '
        Me.StrasseTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Strasse", True))
        Me.StrasseTextBox.Location = New System.Drawing.Point(185, 123)
        Me.StrasseTextBox.Size = New System.Drawing.Size(300, 20)
        Me.StrasseTextBox.Name = "StrasseTextBox"
        '
        'PLZLabel
        '
        PLZLabel.AutoSize = True
        PLZLabel.Location = New System.Drawing.Point(15, 153)
        PLZLabel.Text = My.Resources.ColPLZ
        PLZLabel.Name = "PLZLabel"
        '
        'PLZTextBox
        '
        Me.PLZTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "PLZ", True))
        Me.PLZTextBox.Location = New System.Drawing.Point(185, 150)
        Me.PLZTextBox.Size = New System.Drawing.Size(300, 20)
        Me.PLZTextBox.Name = "PLZTextBox"
        '
        'OrtLabel
        '
        OrtLabel.AutoSize = True
        OrtLabel.Location = New System.Drawing.Point(15, 180)
        OrtLabel.Text = My.Resources.ColOrt
        OrtLabel.Name = "OrtLabel"
        '
        'OrtTextBox
        '
        Me.OrtTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Ort", True))
        Me.OrtTextBox.Location = New System.Drawing.Point(185, 177)
        Me.OrtTextBox.Size = New System.Drawing.Size(300, 20)
        Me.OrtTextBox.Name = "OrtTextBox"
        '
        'TelefonLabel
        '
        TelefonLabel.AutoSize = True
        TelefonLabel.Location = New System.Drawing.Point(15, 207)
        TelefonLabel.Text = My.Resources.ColTelefon
        TelefonLabel.Name = "TelefonLabel"
        '
        'TelefonTextBox
        '
        Me.TelefonTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Telefon", True))
        Me.TelefonTextBox.Location = New System.Drawing.Point(185, 204)
        Me.TelefonTextBox.Size = New System.Drawing.Size(300, 20)
        Me.TelefonTextBox.Name = "TelefonTextBox"
        '
        'TelefaxLabel
        '
        TelefaxLabel.AutoSize = True
        TelefaxLabel.Location = New System.Drawing.Point(15, 234)
        TelefaxLabel.Text = My.Resources.ColTelefax
        TelefaxLabel.Name = "TelefaxLabel"
        '
        'TelefaxTextBox
        '
        Me.TelefaxTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Telefax", True))
        Me.TelefaxTextBox.Location = New System.Drawing.Point(185, 231)
        Me.TelefaxTextBox.Size = New System.Drawing.Size(300, 20)
        Me.TelefaxTextBox.Name = "TelefaxTextBox"
        '
        'MobiltelefonLabel
        '
        MobiltelefonLabel.AutoSize = True
        MobiltelefonLabel.Location = New System.Drawing.Point(15, 261)
        MobiltelefonLabel.Text = My.Resources.ColMobiltelefon
        MobiltelefonLabel.Name = "MobiltelefonLabel"
        '
        'MobiltelefonTextBox
        '
        Me.MobiltelefonTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Mobiltelefon", True))
        Me.MobiltelefonTextBox.Location = New System.Drawing.Point(185, 258)
        Me.MobiltelefonTextBox.Size = New System.Drawing.Size(300, 20)
        Me.MobiltelefonTextBox.Name = "MobiltelefonTextBox"
        '
        'EmailLabel
        '
        EmailLabel.AutoSize = True
        EmailLabel.Location = New System.Drawing.Point(15, 288)
        EmailLabel.Text = My.Resources.ColEmail
        EmailLabel.Name = "EmailLabel"
        '
        'EmailTextBox
        '
        Me.EmailTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Email", True))
        Me.EmailTextBox.Location = New System.Drawing.Point(185, 285)
        Me.EmailTextBox.Size = New System.Drawing.Size(300, 20)
        Me.EmailTextBox.Name = "EmailTextBox"
        '
        'BemerkungLabel
        '
        BemerkungLabel.AutoSize = True
        BemerkungLabel.Location = New System.Drawing.Point(15, 315)
        BemerkungLabel.Text = My.Resources.ColBemerkung
        BemerkungLabel.Name = "BemerkungLabel"
        '
        'BemerkungTextBox
        '
        Me.BemerkungTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.KundenBindingSource, "Bemerkung", True))
        Me.BemerkungTextBox.Location = New System.Drawing.Point(185, 312)
        Me.BemerkungTextBox.Multiline = True
        Me.BemerkungTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BemerkungTextBox.Size = New System.Drawing.Size(300, 80)
        Me.BemerkungTextBox.Name = "BemerkungTextBox"
        '
        'BtnAddCustomer
        '
        Me.BtnAddCustomer.Location = New System.Drawing.Point(185, 400)
        Me.BtnAddCustomer.Size = New System.Drawing.Size(140, 25)
        Me.BtnAddCustomer.Text = My.Resources.BtnAddCustomer
        Me.BtnAddCustomer.UseVisualStyleBackColor = True
        Me.BtnAddCustomer.Name = "BtnAddCustomer"
        '
        'BtnDelCustomer
        '
        Me.BtnDelCustomer.Location = New System.Drawing.Point(335, 400)
        Me.BtnDelCustomer.Size = New System.Drawing.Size(140, 25)
        Me.BtnDelCustomer.Text = My.Resources.BtnDelCustomer
        Me.BtnDelCustomer.UseVisualStyleBackColor = True
        Me.BtnDelCustomer.Name = "BtnDelCustomer"
        '
        'AnlagennummerLabel
        '
        AnlagennummerLabel.AutoSize = True
        AnlagennummerLabel.Location = New System.Drawing.Point(15, 18)
        AnlagennummerLabel.Text = My.Resources.ColAnlagennummer
        AnlagennummerLabel.Name = "AnlagennummerLabel"
        '
        'AnlagennummerTextBox
        '
        Me.AnlagennummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Anlagennummer", True))
        Me.AnlagennummerTextBox.Location = New System.Drawing.Point(185, 15)
        Me.AnlagennummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.AnlagennummerTextBox.Name = "AnlagennummerTextBox"
        '
        'MessortnameLabel
        '
        MessortnameLabel.AutoSize = True
        MessortnameLabel.Location = New System.Drawing.Point(15, 45)
        MessortnameLabel.Text = My.Resources.ColMessortname
        MessortnameLabel.Name = "MessortnameLabel"
        '
        'MessortnameTextBox
        '
        Me.MessortnameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Messortname", True))
        Me.MessortnameTextBox.Location = New System.Drawing.Point(185, 42)
        Me.MessortnameTextBox.Size = New System.Drawing.Size(300, 20)
        Me.MessortnameTextBox.Name = "MessortnameTextBox"
        '
        'WieeigentümerCheckBox
        '
        Me.WieeigentümerCheckBox.AutoSize = True
        Me.WieeigentümerCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.MessorteBindingSource, "Wieeigentümer", True))
        Me.WieeigentümerCheckBox.Location = New System.Drawing.Point(185, 69)
        Me.WieeigentümerCheckBox.Text = My.Resources.ChkSameAsOwner
        Me.WieeigentümerCheckBox.UseVisualStyleBackColor = True
        Me.WieeigentümerCheckBox.Name = "WieeigentümerCheckBox"
        '
        'StrasseLabel1
        '
        StrasseLabel1.AutoSize = True
        StrasseLabel1.Location = New System.Drawing.Point(15, 99)
        StrasseLabel1.Text = My.Resources.ColStrasse
        StrasseLabel1.Name = "StrasseLabel1"
        '
        'StrasseTextBox1
        '
        Me.StrasseTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Strasse", True))
        Me.StrasseTextBox1.Location = New System.Drawing.Point(185, 96)
        Me.StrasseTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.StrasseTextBox1.Name = "StrasseTextBox1"
        '
        'PLZLabel1
        '
        PLZLabel1.AutoSize = True
        PLZLabel1.Location = New System.Drawing.Point(15, 126)
        PLZLabel1.Text = My.Resources.ColPLZ
        PLZLabel1.Name = "PLZLabel1"
        '
        'PLZTextBox1
        '
        Me.PLZTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "PLZ", True))
        Me.PLZTextBox1.Location = New System.Drawing.Point(185, 123)
        Me.PLZTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.PLZTextBox1.Name = "PLZTextBox1"
        '
        'OrtLabel1
        '
        OrtLabel1.AutoSize = True
        OrtLabel1.Location = New System.Drawing.Point(15, 153)
        OrtLabel1.Text = My.Resources.ColOrt
        OrtLabel1.Name = "OrtLabel1"
        '
        'OrtTextBox1
        '
        Me.OrtTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Ort", True))
        Me.OrtTextBox1.Location = New System.Drawing.Point(185, 150)
        Me.OrtTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.OrtTextBox1.Name = "OrtTextBox1"
        '
        'AnsprechpartnerLabel1
        '
        AnsprechpartnerLabel1.AutoSize = True
        AnsprechpartnerLabel1.Location = New System.Drawing.Point(15, 180)
        AnsprechpartnerLabel1.Text = My.Resources.ColAnsprechpartner
        AnsprechpartnerLabel1.Name = "AnsprechpartnerLabel1"
        '
        'AnsprechpartnerTextBox1
        '
        Me.AnsprechpartnerTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Ansprechpartner", True))
        Me.AnsprechpartnerTextBox1.Location = New System.Drawing.Point(185, 177)
        Me.AnsprechpartnerTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.AnsprechpartnerTextBox1.Name = "AnsprechpartnerTextBox1"
        '
        'TelefonLabel1
        '
        TelefonLabel1.AutoSize = True
        TelefonLabel1.Location = New System.Drawing.Point(15, 207)
        TelefonLabel1.Text = My.Resources.ColTelefon
        TelefonLabel1.Name = "TelefonLabel1"
        '
        'TelefonTextBox1
        '
        Me.TelefonTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Telefon", True))
        Me.TelefonTextBox1.Location = New System.Drawing.Point(185, 204)
        Me.TelefonTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.TelefonTextBox1.Name = "TelefonTextBox1"
        '
        'TelefaxLabel1
        '
        TelefaxLabel1.AutoSize = True
        TelefaxLabel1.Location = New System.Drawing.Point(15, 234)
        TelefaxLabel1.Text = My.Resources.ColTelefax
        TelefaxLabel1.Name = "TelefaxLabel1"
        '
        'TelefaxTextBox1
        '
        Me.TelefaxTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Telefax", True))
        Me.TelefaxTextBox1.Location = New System.Drawing.Point(185, 231)
        Me.TelefaxTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.TelefaxTextBox1.Name = "TelefaxTextBox1"
        '
        'MobiltelefonLabel1
        '
        MobiltelefonLabel1.AutoSize = True
        MobiltelefonLabel1.Location = New System.Drawing.Point(15, 261)
        MobiltelefonLabel1.Text = My.Resources.ColMobiltelefon
        MobiltelefonLabel1.Name = "MobiltelefonLabel1"
        '
        'MobiltelefonTextBox1
        '
        Me.MobiltelefonTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Mobiltelefon", True))
        Me.MobiltelefonTextBox1.Location = New System.Drawing.Point(185, 258)
        Me.MobiltelefonTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.MobiltelefonTextBox1.Name = "MobiltelefonTextBox1"
        '
        'EmailLabel1
        '
        EmailLabel1.AutoSize = True
        EmailLabel1.Location = New System.Drawing.Point(15, 288)
        EmailLabel1.Text = My.Resources.ColEmail
        EmailLabel1.Name = "EmailLabel1"
        '
        'EmailTextBox1
        '
        Me.EmailTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Email", True))
        Me.EmailTextBox1.Location = New System.Drawing.Point(185, 285)
        Me.EmailTextBox1.Size = New System.Drawing.Size(300, 20)
        Me.EmailTextBox1.Name = "EmailTextBox1"
        '
        'BemerkungLabel1
        '
        BemerkungLabel1.AutoSize = True
        BemerkungLabel1.Location = New System.Drawing.Point(15, 315)
        BemerkungLabel1.Text = My.Resources.ColBemerkung
        BemerkungLabel1.Name = "BemerkungLabel1"
        '
        'BemerkungTextBox1
        '
        Me.BemerkungTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Bemerkung", True))
        Me.BemerkungTextBox1.Location = New System.Drawing.Point(185, 312)
        Me.BemerkungTextBox1.Multiline = True
        Me.BemerkungTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BemerkungTextBox1.Size = New System.Drawing.Size(300, 80)
        Me.BemerkungTextBox1.Name = "BemerkungTextBox1"
        '
        'BrennstoffLabel
        '
        BrennstoffLabel.AutoSize = True
        BrennstoffLabel.Location = New System.Drawing.Point(15, 18)
        BrennstoffLabel.Text = My.Resources.ColBrennstoff
        BrennstoffLabel.Name = "BrennstoffLabel"
        '
        'BrennstoffComboBox
        '
        Me.BrennstoffComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brennstoff", True))
        Me.BrennstoffComboBox.FormattingEnabled = True
        Me.BrennstoffComboBox.Items.AddRange(New Object() {My.Resources.FuelNaturalGas, My.Resources.FuelOil, My.Resources.FuelLPG, My.Resources.FuelWood})
        Me.BrennstoffComboBox.Location = New System.Drawing.Point(185, 15)
        Me.BrennstoffComboBox.Size = New System.Drawing.Size(300, 21)
        Me.BrennstoffComboBox.Name = "BrennstoffComboBox"
        '
        'WerksnummerLabel
        '
        WerksnummerLabel.AutoSize = True
        WerksnummerLabel.Location = New System.Drawing.Point(15, 45)
        WerksnummerLabel.Text = My.Resources.ColWerksnummer
        WerksnummerLabel.Name = "WerksnummerLabel"
        '
        'WerksnummerTextBox
        '
        Me.WerksnummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Werksnummer", True))
        Me.WerksnummerTextBox.Location = New System.Drawing.Point(185, 42)
        Me.WerksnummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.WerksnummerTextBox.Name = "WerksnummerTextBox"
        '
        'ZählernummerLabel
        '
        ZählernummerLabel.AutoSize = True
        ZählernummerLabel.Location = New System.Drawing.Point(15, 72)
        ZählernummerLabel.Text = My.Resources.ColZaehlernummer
        ZählernummerLabel.Name = "ZählernummerLabel"
        '
        'ZählernummerTextBox
        '
        Me.ZählernummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Zählernummer", True))
        Me.ZählernummerTextBox.Location = New System.Drawing.Point(185, 69)
        Me.ZählernummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.ZählernummerTextBox.Name = "ZählernummerTextBox"
        '
        'Betriebsdruck_GasLabel
        '
        Betriebsdruck_GasLabel.AutoSize = True
        Betriebsdruck_GasLabel.Location = New System.Drawing.Point(15, 99)
        Betriebsdruck_GasLabel.Text = My.Resources.ColBetriebsdruck_Gas
        Betriebsdruck_GasLabel.Name = "Betriebsdruck_GasLabel"
        '
        'Betriebsdruck_GasTextBox
        '
        Me.Betriebsdruck_GasTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Betriebsdruck_Gas", True))
        Me.Betriebsdruck_GasTextBox.Location = New System.Drawing.Point(185, 96)
        Me.Betriebsdruck_GasTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Betriebsdruck_GasTextBox.Name = "Betriebsdruck_GasTextBox"
        '
        'Leitungsvolumen_GasLabel
        '
        Leitungsvolumen_GasLabel.AutoSize = True
        Leitungsvolumen_GasLabel.Location = New System.Drawing.Point(15, 126)
        Leitungsvolumen_GasLabel.Text = My.Resources.ColLeitungsvolumen_Gas
        Leitungsvolumen_GasLabel.Name = "Leitungsvolumen_GasLabel"
        '
        'Leitungsvolumen_GasComboBox
        '
        Me.Leitungsvolumen_GasComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Leitungsvolumen_Gas", True))
        Me.Leitungsvolumen_GasComboBox.FormattingEnabled = True
        Me.Leitungsvolumen_GasComboBox.Location = New System.Drawing.Point(185, 123)
        Me.Leitungsvolumen_GasComboBox.Size = New System.Drawing.Size(300, 21)
        Me.Leitungsvolumen_GasComboBox.Name = "Leitungsvolumen_GasComboBox"
        '
        'Leitungsart_GasLabel
        '
        Leitungsart_GasLabel.AutoSize = True
        Leitungsart_GasLabel.Location = New System.Drawing.Point(15, 153)
        Leitungsart_GasLabel.Text = My.Resources.ColLeitungsart_Gas
        Leitungsart_GasLabel.Name = "Leitungsart_GasLabel"
        '
        'Leitungsart_GasComboBox
        '
        Me.Leitungsart_GasComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Leitungsart_Gas", True))
        Me.Leitungsart_GasComboBox.FormattingEnabled = True
        Me.Leitungsart_GasComboBox.Location = New System.Drawing.Point(185, 150)
        Me.Leitungsart_GasComboBox.Size = New System.Drawing.Size(300, 21)
        Me.Leitungsart_GasComboBox.Name = "Leitungsart_GasComboBox"
        '
        'Öldruck_ÖlLabel
        '
        Öldruck_ÖlLabel.AutoSize = True
        Öldruck_ÖlLabel.Location = New System.Drawing.Point(15, 180)
        Öldruck_ÖlLabel.Text = My.Resources.ColOeldruck_Oel
        Öldruck_ÖlLabel.Name = "Öldruck_ÖlLabel"
        '
        'Öldruck_ÖlTextBox
        '
        Me.Öldruck_ÖlTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Öldruck_Öl", True))
        Me.Öldruck_ÖlTextBox.Location = New System.Drawing.Point(185, 177)
        Me.Öldruck_ÖlTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Öldruck_ÖlTextBox.Name = "Öldruck_ÖlTextBox"
        '
        'Sprühwinkel_ÖlLabel
        '
        Sprühwinkel_ÖlLabel.AutoSize = True
        Sprühwinkel_ÖlLabel.Location = New System.Drawing.Point(15, 207)
        Sprühwinkel_ÖlLabel.Text = My.Resources.ColSpruehwinkel_Oel
        Sprühwinkel_ÖlLabel.Name = "Sprühwinkel_ÖlLabel"
        '
        'Sprühwinkel_ÖlTextBox
        '
        Me.Sprühwinkel_ÖlTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Sprühwinkel_Öl", True))
        Me.Sprühwinkel_ÖlTextBox.Location = New System.Drawing.Point(185, 204)
        Me.Sprühwinkel_ÖlTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Sprühwinkel_ÖlTextBox.Name = "Sprühwinkel_ÖlTextBox"
        '
        'Düsengröße_ÖlLabel
        '
        Düsengröße_ÖlLabel.AutoSize = True
        Düsengröße_ÖlLabel.Location = New System.Drawing.Point(15, 234)
        Düsengröße_ÖlLabel.Text = My.Resources.ColDuesengroesse_Oel
        Düsengröße_ÖlLabel.Name = "Düsengröße_ÖlLabel"
        '
        'Düsengröße_ÖlTextBox
        '
        Me.Düsengröße_ÖlTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Düsengröße_Öl", True))
        Me.Düsengröße_ÖlTextBox.Location = New System.Drawing.Point(185, 231)
        Me.Düsengröße_ÖlTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Düsengröße_ÖlTextBox.Name = "Düsengröße_ÖlTextBox"
        '
        'Kessel_HerstellerLabel
        '
        Kessel_HerstellerLabel.AutoSize = True
        Kessel_HerstellerLabel.Location = New System.Drawing.Point(15, 18)
        Kessel_HerstellerLabel.Text = My.Resources.LblManufacturer
        Kessel_HerstellerLabel.Name = "Kessel_HerstellerLabel"
        '
        'Kessel_HerstellerTextBox
        '
        Me.Kessel_HerstellerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Hersteller", True))
        Me.Kessel_HerstellerTextBox.Location = New System.Drawing.Point(185, 15)
        Me.Kessel_HerstellerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Kessel_HerstellerTextBox.Name = "Kessel_HerstellerTextBox"
        '
        'Kessel_TypLabel
        '
        Kessel_TypLabel.AutoSize = True
        Kessel_TypLabel.Location = New System.Drawing.Point(15, 45)
        Kessel_TypLabel.Text = My.Resources.LblType
        Kessel_TypLabel.Name = "Kessel_TypLabel"
        '
        'Kessel_TypTextBox
        '
        Me.Kessel_TypTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Typ", True))
        Me.Kessel_TypTextBox.Location = New System.Drawing.Point(185, 42)
        Me.Kessel_TypTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Kessel_TypTextBox.Name = "Kessel_TypTextBox"
        '
        'Kessel_LeistungLabel
        '
        Kessel_LeistungLabel.AutoSize = True
        Kessel_LeistungLabel.Location = New System.Drawing.Point(15, 72)
        Kessel_LeistungLabel.Text = My.Resources.LblOutput
        Kessel_LeistungLabel.Name = "Kessel_LeistungLabel"
        '
        'Kessel_LeistungTextBox
        '
        Me.Kessel_LeistungTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Leistung", True))
        Me.Kessel_LeistungTextBox.Location = New System.Drawing.Point(185, 69)
        Me.Kessel_LeistungTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Kessel_LeistungTextBox.Name = "Kessel_LeistungTextBox"
        '
        'Kessel_Leistung_EinheitLabel
        '
        Kessel_Leistung_EinheitLabel.AutoSize = True
        Kessel_Leistung_EinheitLabel.Location = New System.Drawing.Point(15, 99)
        Kessel_Leistung_EinheitLabel.Text = My.Resources.LblOutputUnit
        Kessel_Leistung_EinheitLabel.Name = "Kessel_Leistung_EinheitLabel"
        '
        'Kessel_Leistung_EinheitComboBox
        '
        Me.Kessel_Leistung_EinheitComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Leistung_Einheit", True))
        Me.Kessel_Leistung_EinheitComboBox.FormattingEnabled = True
        Me.Kessel_Leistung_EinheitComboBox.Items.AddRange(New Object() {"kW", "MW"})
        Me.Kessel_Leistung_EinheitComboBox.Location = New System.Drawing.Point(185, 96)
        Me.Kessel_Leistung_EinheitComboBox.Size = New System.Drawing.Size(300, 21)
        Me.Kessel_Leistung_EinheitComboBox.Name = "Kessel_Leistung_EinheitComboBox"
        '
        'Kessel_HerstellungsjahrLabel
        '
        Kessel_HerstellungsjahrLabel.AutoSize = True
        Kessel_HerstellungsjahrLabel.Location = New System.Drawing.Point(15, 126)
        Kessel_HerstellungsjahrLabel.Text = My.Resources.LblYear
        Kessel_HerstellungsjahrLabel.Name = "Kessel_HerstellungsjahrLabel"
        '
        'Kessel_HerstellungsjahrTextBox
        '
        Me.Kessel_HerstellungsjahrTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Herstellungsjahr", True))
        Me.Kessel_HerstellungsjahrTextBox.Location = New System.Drawing.Point(185, 123)
        Me.Kessel_HerstellungsjahrTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Kessel_HerstellungsjahrTextBox.Name = "Kessel_HerstellungsjahrTextBox"
        '
        'KesselModellnummerLabel
        '
        Me.KesselModellnummerLabel.AutoSize = True
        Me.KesselModellnummerLabel.Location = New System.Drawing.Point(15, 153)
        Me.KesselModellnummerLabel.Text = My.Resources.LblModelNumber
        Me.KesselModellnummerLabel.Name = "KesselModellnummerLabel"
        '
        'Kessel_ModellnummerTextBox
        '
        Me.Kessel_ModellnummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Modellnummer", True))
        Me.Kessel_ModellnummerTextBox.Location = New System.Drawing.Point(185, 150)
        Me.Kessel_ModellnummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Kessel_ModellnummerTextBox.Name = "Kessel_ModellnummerTextBox"
        '
        'Kessel_SernoLabel
        '
        Me.Kessel_SernoLabel.AutoSize = True
        Me.Kessel_SernoLabel.Location = New System.Drawing.Point(15, 180)
        Me.Kessel_SernoLabel.Text = My.Resources.LblSerialNumber
        Me.Kessel_SernoLabel.Name = "Kessel_SernoLabel"
        '
        'Kessel_SeriennummerTextBox
        '
        Me.Kessel_SeriennummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Seriennummer", True))
        Me.Kessel_SeriennummerTextBox.Location = New System.Drawing.Point(185, 177)
        Me.Kessel_SeriennummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Kessel_SeriennummerTextBox.Name = "Kessel_SeriennummerTextBox"
        '
        'Kessel_RegnoLabel
        '
        Me.Kessel_RegnoLabel.AutoSize = True
        Me.Kessel_RegnoLabel.Location = New System.Drawing.Point(15, 207)
        Me.Kessel_RegnoLabel.Text = My.Resources.LblRegistrationNumber
        Me.Kessel_RegnoLabel.Name = "Kessel_RegnoLabel"
        '
        'Kessel_ResgistriernummerTextBox
        '
        Me.Kessel_ResgistriernummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Kessel_Resgistriernummer", True))
        Me.Kessel_ResgistriernummerTextBox.Location = New System.Drawing.Point(185, 204)
        Me.Kessel_ResgistriernummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Kessel_ResgistriernummerTextBox.Name = "Kessel_ResgistriernummerTextBox"
        '
        'Brenner_HerstellerLabel
        '
        Brenner_HerstellerLabel.AutoSize = True
        Brenner_HerstellerLabel.Location = New System.Drawing.Point(15, 18)
        Brenner_HerstellerLabel.Text = My.Resources.LblManufacturer
        Brenner_HerstellerLabel.Name = "Brenner_HerstellerLabel"
        '
        'Brenner_HerstellerTextBox
        '
        Me.Brenner_HerstellerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brenner_Hersteller", True))
        Me.Brenner_HerstellerTextBox.Location = New System.Drawing.Point(185, 15)
        Me.Brenner_HerstellerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Brenner_HerstellerTextBox.Name = "Brenner_HerstellerTextBox"
        '
        'Brenner_TypLabel
        '
        Brenner_TypLabel.AutoSize = True
        Brenner_TypLabel.Location = New System.Drawing.Point(15, 45)
        Brenner_TypLabel.Text = My.Resources.LblType
        Brenner_TypLabel.Name = "Brenner_TypLabel"
        '
        'Brenner_TypTextBox
        '
        Me.Brenner_TypTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brenner_Typ", True))
        Me.Brenner_TypTextBox.Location = New System.Drawing.Point(185, 42)
        Me.Brenner_TypTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Brenner_TypTextBox.Name = "Brenner_TypTextBox"
        '
        'Brenner_LeistungLabel
        '
        Brenner_LeistungLabel.AutoSize = True
        Brenner_LeistungLabel.Location = New System.Drawing.Point(15, 72)
        Brenner_LeistungLabel.Text = My.Resources.LblOutput
        Brenner_LeistungLabel.Name = "Brenner_LeistungLabel"
        '
        'Brenner_LeistungTextBox
        '
        Me.Brenner_LeistungTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brenner_Leistung", True))
        Me.Brenner_LeistungTextBox.Location = New System.Drawing.Point(185, 69)
        Me.Brenner_LeistungTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Brenner_LeistungTextBox.Name = "Brenner_LeistungTextBox"
        '
        'Brenner_Leistung_EinheitLabel
        '
        Brenner_Leistung_EinheitLabel.AutoSize = True
        Brenner_Leistung_EinheitLabel.Location = New System.Drawing.Point(15, 99)
        Brenner_Leistung_EinheitLabel.Text = My.Resources.LblOutputUnit
        Brenner_Leistung_EinheitLabel.Name = "Brenner_Leistung_EinheitLabel"
        '
        'Brenner_Leistung_EinheitComboBox
        '
        Me.Brenner_Leistung_EinheitComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brenner_Leistung_Einheit", True))
        Me.Brenner_Leistung_EinheitComboBox.FormattingEnabled = True
        Me.Brenner_Leistung_EinheitComboBox.Items.AddRange(New Object() {"kW", "MW"})
        Me.Brenner_Leistung_EinheitComboBox.Location = New System.Drawing.Point(185, 96)
        Me.Brenner_Leistung_EinheitComboBox.Size = New System.Drawing.Size(300, 21)
        Me.Brenner_Leistung_EinheitComboBox.Name = "Brenner_Leistung_EinheitComboBox"
        '
        'Brenner_HerstellungsjahrLabel
        '
        Brenner_HerstellungsjahrLabel.AutoSize = True
        Brenner_HerstellungsjahrLabel.Location = New System.Drawing.Point(15, 126)
        Brenner_HerstellungsjahrLabel.Text = My.Resources.LblYear
        Brenner_HerstellungsjahrLabel.Name = "Brenner_HerstellungsjahrLabel"
        '
        'Brenner_HerstellungsjahrTextBox
        '
        Me.Brenner_HerstellungsjahrTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brenner_Herstellungsjahr", True))
        Me.Brenner_HerstellungsjahrTextBox.Location = New System.Drawing.Point(185, 123)
        Me.Brenner_HerstellungsjahrTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Brenner_HerstellungsjahrTextBox.Name = "Brenner_HerstellungsjahrTextBox"
        '
        'Brenner_ArtikelnummerLabel
        '
        Brenner_ArtikelnummerLabel.AutoSize = True
        Brenner_ArtikelnummerLabel.Location = New System.Drawing.Point(15, 153)
        Brenner_ArtikelnummerLabel.Text = My.Resources.LblArticleNumber
        Brenner_ArtikelnummerLabel.Name = "Brenner_ArtikelnummerLabel"
        '
        'Brenner_ArtikelnummerTextBox
        '
        Me.Brenner_ArtikelnummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brenner_Artikelnummer", True))
        Me.Brenner_ArtikelnummerTextBox.Location = New System.Drawing.Point(185, 150)
        Me.Brenner_ArtikelnummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Brenner_ArtikelnummerTextBox.Name = "Brenner_ArtikelnummerTextBox"
        '
        'Brenner_SeriennummerLabel
        '
        Brenner_SeriennummerLabel.AutoSize = True
        Brenner_SeriennummerLabel.Location = New System.Drawing.Point(15, 180)
        Brenner_SeriennummerLabel.Text = My.Resources.LblSerialNumber
        Brenner_SeriennummerLabel.Name = "Brenner_SeriennummerLabel"
        '
        'Brenner_SeriennummerTextBox
        '
        Me.Brenner_SeriennummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Brenner_Seriennummer", True))
        Me.Brenner_SeriennummerTextBox.Location = New System.Drawing.Point(185, 177)
        Me.Brenner_SeriennummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Brenner_SeriennummerTextBox.Name = "Brenner_SeriennummerTextBox"
        '
        'Motor_HerstellerLabel
        '
        Motor_HerstellerLabel.AutoSize = True
        Motor_HerstellerLabel.Location = New System.Drawing.Point(15, 18)
        Motor_HerstellerLabel.Text = My.Resources.LblManufacturer
        Motor_HerstellerLabel.Name = "Motor_HerstellerLabel"
        '
        'Motor_HerstellerTextBox
        '
        Me.Motor_HerstellerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Motor_Hersteller", True))
        Me.Motor_HerstellerTextBox.Location = New System.Drawing.Point(185, 15)
        Me.Motor_HerstellerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Motor_HerstellerTextBox.Name = "Motor_HerstellerTextBox"
        '
        'Motor_TypLabel
        '
        Motor_TypLabel.AutoSize = True
        Motor_TypLabel.Location = New System.Drawing.Point(15, 45)
        Motor_TypLabel.Text = My.Resources.LblType
        Motor_TypLabel.Name = "Motor_TypLabel"
        '
        'Motor_TypTextBox
        '
        Me.Motor_TypTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Motor_Typ", True))
        Me.Motor_TypTextBox.Location = New System.Drawing.Point(185, 42)
        Me.Motor_TypTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Motor_TypTextBox.Name = "Motor_TypTextBox"
        '
        'Motor_LeistungLabel
        '
        Motor_LeistungLabel.AutoSize = True
        Motor_LeistungLabel.Location = New System.Drawing.Point(15, 72)
        Motor_LeistungLabel.Text = My.Resources.LblOutput
        Motor_LeistungLabel.Name = "Motor_LeistungLabel"
        '
        'Motor_LeistungTextBox
        '
        Me.Motor_LeistungTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Motor_Leistung", True))
        Me.Motor_LeistungTextBox.Location = New System.Drawing.Point(185, 69)
        Me.Motor_LeistungTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Motor_LeistungTextBox.Name = "Motor_LeistungTextBox"
        '
        'Motor_Leistung_EinheitLabel
        '
        Motor_Leistung_EinheitLabel.AutoSize = True
        Motor_Leistung_EinheitLabel.Location = New System.Drawing.Point(15, 99)
        Motor_Leistung_EinheitLabel.Text = My.Resources.LblOutputUnit
        Motor_Leistung_EinheitLabel.Name = "Motor_Leistung_EinheitLabel"
        '
        'Motor_Leistung_EinheitComboBox
        '
        Me.Motor_Leistung_EinheitComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Motor_Leistung_Einheit", True))
        Me.Motor_Leistung_EinheitComboBox.FormattingEnabled = True
        Me.Motor_Leistung_EinheitComboBox.Items.AddRange(New Object() {"kW", "MW"})
        Me.Motor_Leistung_EinheitComboBox.Location = New System.Drawing.Point(185, 96)
        Me.Motor_Leistung_EinheitComboBox.Size = New System.Drawing.Size(300, 21)
        Me.Motor_Leistung_EinheitComboBox.Name = "Motor_Leistung_EinheitComboBox"
        '
        'Motor_HerstellungsjahrLabel
        '
        Motor_HerstellungsjahrLabel.AutoSize = True
        Motor_HerstellungsjahrLabel.Location = New System.Drawing.Point(15, 126)
        Motor_HerstellungsjahrLabel.Text = My.Resources.LblYear
        Motor_HerstellungsjahrLabel.Name = "Motor_HerstellungsjahrLabel"
        '
        'Motor_HerstellungsjahrTextBox
        '
        Me.Motor_HerstellungsjahrTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Motor_Herstellungsjahr", True))
        Me.Motor_HerstellungsjahrTextBox.Location = New System.Drawing.Point(185, 123)
        Me.Motor_HerstellungsjahrTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Motor_HerstellungsjahrTextBox.Name = "Motor_HerstellungsjahrTextBox"
        '
        'Motor_ModellnummerLabel
        '
        Motor_ModellnummerLabel.AutoSize = True
        Motor_ModellnummerLabel.Location = New System.Drawing.Point(15, 153)
        Motor_ModellnummerLabel.Text = My.Resources.LblModelNumber
        Motor_ModellnummerLabel.Name = "Motor_ModellnummerLabel"
        '
        'Motor_ModellnummerTextBox
        '
        Me.Motor_ModellnummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Motor_Modellnummer", True))
        Me.Motor_ModellnummerTextBox.Location = New System.Drawing.Point(185, 150)
        Me.Motor_ModellnummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Motor_ModellnummerTextBox.Name = "Motor_ModellnummerTextBox"
        '
        'Motor_SeriennummerLabel
        '
        Motor_SeriennummerLabel.AutoSize = True
        Motor_SeriennummerLabel.Location = New System.Drawing.Point(15, 180)
        Motor_SeriennummerLabel.Text = My.Resources.LblSerialNumber
        Motor_SeriennummerLabel.Name = "Motor_SeriennummerLabel"
        '
        'Motor_SeriennummerTextBox
        '
        Me.Motor_SeriennummerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessorteBindingSource, "Motor_Seriennummer", True))
        Me.Motor_SeriennummerTextBox.Location = New System.Drawing.Point(185, 177)
        Me.Motor_SeriennummerTextBox.Size = New System.Drawing.Size(300, 20)
        Me.Motor_SeriennummerTextBox.Name = "Motor_SeriennummerTextBox"
        '
        'BtnAddMeasurementplace
        '
        Me.BtnAddMeasurementplace.Location = New System.Drawing.Point(8, 590)
        Me.BtnAddMeasurementplace.Size = New System.Drawing.Size(140, 25)
        Me.BtnAddMeasurementplace.Text = My.Resources.BtnAddSite
        Me.BtnAddMeasurementplace.UseVisualStyleBackColor = True
        Me.BtnAddMeasurementplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAddMeasurementplace.Name = "BtnAddMeasurementplace"
        '
        'BtnDelMeasurementplace
        '
        Me.BtnDelMeasurementplace.Location = New System.Drawing.Point(158, 590)
        Me.BtnDelMeasurementplace.Size = New System.Drawing.Size(140, 25)
        Me.BtnDelMeasurementplace.Text = My.Resources.BtnDelSite
        Me.BtnDelMeasurementplace.UseVisualStyleBackColor = True
        Me.BtnDelMeasurementplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDelMeasurementplace.Name = "BtnDelMeasurementplace"
        '
        'MessorteInfoLabel
        '
        Me.MessorteInfoLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MessorteInfoLabel.Location = New System.Drawing.Point(0, 0)
        Me.MessorteInfoLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteInfoLabel.Size = New System.Drawing.Size(1092, 22)
        Me.MessorteInfoLabel.Text = ""
        Me.MessorteInfoLabel.Name = "MessorteInfoLabel"
        '
        'MessungenInfoLabel
        '
        Me.MessungenInfoLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MessungenInfoLabel.Location = New System.Drawing.Point(0, 0)
        Me.MessungenInfoLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.MessungenInfoLabel.Size = New System.Drawing.Size(1092, 22)
        Me.MessungenInfoLabel.Text = ""
        Me.MessungenInfoLabel.Name = "MessungenInfoLabel"
        '
        'MessdatenInfoLabel
        '
        Me.MessdatenInfoLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MessdatenInfoLabel.Location = New System.Drawing.Point(0, 0)
        Me.MessdatenInfoLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.MessdatenInfoLabel.Size = New System.Drawing.Size(1092, 22)
        Me.MessdatenInfoLabel.Text = ""
        Me.MessdatenInfoLabel.Name = "MessdatenInfoLabel"
        '
        'MeasurementsChart
        '
        ChartAreaMeasurementsChart.Name = "ChartArea1"
        Me.MeasurementsChart.ChartAreas.Add(ChartAreaMeasurementsChart)
        Me.MeasurementsChart.Dock = System.Windows.Forms.DockStyle.Fill
        LegendMeasurementsChart.Name = "Legend1"
        Me.MeasurementsChart.Legends.Add(LegendMeasurementsChart)
        Me.MeasurementsChart.Location = New System.Drawing.Point(0, 0)
        Me.MeasurementsChart.Name = "MeasurementsChart"
        Me.MeasurementsChart.Size = New System.Drawing.Size(800, 500)
        '
        'OnlineChart
        '
        ChartAreaOnlineChart.Name = "ChartArea1"
        Me.OnlineChart.ChartAreas.Add(ChartAreaOnlineChart)
        Me.OnlineChart.Dock = System.Windows.Forms.DockStyle.Fill
        LegendOnlineChart.Name = "Legend1"
        Me.OnlineChart.Legends.Add(LegendOnlineChart)
        Me.OnlineChart.Location = New System.Drawing.Point(0, 0)
        Me.OnlineChart.Name = "OnlineChart"
        Me.OnlineChart.Size = New System.Drawing.Size(800, 500)
        TitleOnlineChart.Name = "Title1"
        Me.OnlineChart.Titles.Add(TitleOnlineChart)
        '
        'chkAllPoints
        '
        Me.chkAllPoints.AutoSize = True
        Me.chkAllPoints.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAllPoints.Text = My.Resources.ChkAllPoints
        Me.chkAllPoints.UseVisualStyleBackColor = True
        Me.chkAllPoints.Visible = False
        Me.chkAllPoints.Name = "chkAllPoints"
        '
        'PanelPoints
        '
        Me.PanelPoints.AutoScroll = True
        Me.PanelPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPoints.Visible = False
        Me.PanelPoints.Name = "PanelPoints"
        '
        'btnMedianvalue
        '
        Me.btnMedianvalue.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnMedianvalue.Size = New System.Drawing.Size(200, 25)
        Me.btnMedianvalue.Text = My.Resources.BtnMeanValues
        Me.btnMedianvalue.UseVisualStyleBackColor = True
        Me.btnMedianvalue.Name = "btnMedianvalue"
        '
        'chk3DView
        '
        Me.chk3DView.AutoSize = True
        Me.chk3DView.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chk3DView.Text = My.Resources.Chk3DView
        Me.chk3DView.UseVisualStyleBackColor = True
        Me.chk3DView.Name = "chk3DView"
        '
        'MessdatenPunktePanel
        '
        MessdatenPunktePanel.Dock = System.Windows.Forms.DockStyle.Left
        MessdatenPunktePanel.Size = New System.Drawing.Size(220, 594)
        MessdatenPunktePanel.Name = "MessdatenPunktePanel"
        MessdatenPunktePanel.Controls.Add(Me.PanelPoints)
        MessdatenPunktePanel.Controls.Add(Me.chkAllPoints)
        MessdatenPunktePanel.Controls.Add(Me.btnMedianvalue)
        MessdatenPunktePanel.Controls.Add(Me.chk3DView)
        '
        'MessdatenGrafischTabPage
        '
        Me.MessdatenGrafischTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessdatenGrafischTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessdatenGrafischTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessdatenGrafischTabPage.Text = My.Resources.TabGraphic
        Me.MessdatenGrafischTabPage.UseVisualStyleBackColor = True
        Me.MessdatenGrafischTabPage.Name = "MessdatenGrafischTabPage"
        Me.MessdatenGrafischTabPage.Controls.Add(Me.MeasurementsChart)
        Me.MessdatenGrafischTabPage.Controls.Add(MessdatenPunktePanel)
        '
        'MessdatenNumerischTabPage
        '
        Me.MessdatenNumerischTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessdatenNumerischTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessdatenNumerischTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessdatenNumerischTabPage.Text = My.Resources.TabNumeric
        Me.MessdatenNumerischTabPage.UseVisualStyleBackColor = True
        Me.MessdatenNumerischTabPage.Name = "MessdatenNumerischTabPage"
        Me.MessdatenNumerischTabPage.Controls.Add(Me.MessdatenDataGridView)
        '
        'MessdatenTabControl
        '
        Me.MessdatenTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessdatenTabControl.Location = New System.Drawing.Point(3, 3)
        Me.MessdatenTabControl.SelectedIndex = 0
        Me.MessdatenTabControl.Size = New System.Drawing.Size(1086, 620)
        Me.MessdatenTabControl.Name = "MessdatenTabControl"
        Me.MessdatenTabControl.Controls.Add(Me.MessdatenNumerischTabPage)
        Me.MessdatenTabControl.Controls.Add(Me.MessdatenGrafischTabPage)
        '
        'ButtonPdfExportPunkt
        '
        Me.ButtonPdfExportPunkt.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPdfExportPunkt.Size = New System.Drawing.Size(180, 25)
        Me.ButtonPdfExportPunkt.Text = My.Resources.BtnExportPoints
        Me.ButtonPdfExportPunkt.UseVisualStyleBackColor = True
        Me.ButtonPdfExportPunkt.Name = "ButtonPdfExportPunkt"
        '
        'ButtonPdfExport
        '
        Me.ButtonPdfExport.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPdfExport.Size = New System.Drawing.Size(180, 25)
        Me.ButtonPdfExport.Text = My.Resources.BtnPdfExport
        Me.ButtonPdfExport.UseVisualStyleBackColor = True
        Me.ButtonPdfExport.Visible = False
        Me.ButtonPdfExport.Name = "ButtonPdfExport"
        '
        'ButtonWordExport
        '
        Me.ButtonWordExport.Location = New System.Drawing.Point(0, 0)
        Me.ButtonWordExport.Size = New System.Drawing.Size(180, 25)
        Me.ButtonWordExport.Text = My.Resources.BtnWordExport
        Me.ButtonWordExport.UseVisualStyleBackColor = True
        Me.ButtonWordExport.Name = "ButtonWordExport"
        '
        'MessdatenButtonPanel
        '
        MessdatenButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        MessdatenButtonPanel.Size = New System.Drawing.Size(1092, 33)
        MessdatenButtonPanel.Name = "MessdatenButtonPanel"
        MessdatenButtonPanel.Controls.Add(Me.ButtonPdfExportPunkt)
        MessdatenButtonPanel.Controls.Add(Me.ButtonPdfExport)
        MessdatenButtonPanel.Controls.Add(Me.ButtonWordExport)
        '
        'btnVerbinden
        '
        Me.btnVerbinden.Location = New System.Drawing.Point(6, 6)
        Me.btnVerbinden.Size = New System.Drawing.Size(120, 25)
        Me.btnVerbinden.Text = My.Resources.Connect
        Me.btnVerbinden.UseVisualStyleBackColor = True
        Me.btnVerbinden.Name = "btnVerbinden"
        '
        'btnBreak
        '
        Me.btnBreak.Location = New System.Drawing.Point(132, 6)
        Me.btnBreak.Size = New System.Drawing.Size(120, 25)
        Me.btnBreak.Text = My.Resources.Pause
        Me.btnBreak.UseVisualStyleBackColor = True
        Me.btnBreak.Enabled = False
        Me.btnBreak.Name = "btnBreak"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(258, 6)
        Me.btnClear.Size = New System.Drawing.Size(120, 25)
        Me.btnClear.Text = My.Resources.BtnClear
        Me.btnClear.UseVisualStyleBackColor = True
        Me.btnClear.Name = "btnClear"
        '
        'chkNetworkConnection
        '
        Me.chkNetworkConnection.AutoSize = True
        Me.chkNetworkConnection.Location = New System.Drawing.Point(390, 10)
        Me.chkNetworkConnection.Text = My.Resources.ChkNetworkConnection
        Me.chkNetworkConnection.UseVisualStyleBackColor = True
        Me.chkNetworkConnection.Name = "chkNetworkConnection"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(530, 11)
        Me.Label10.Text = My.Resources.LblIpAddress
        Me.Label10.Name = "Label10"
        '
        'txtIpAddress
        '
        Me.txtIpAddress.Location = New System.Drawing.Point(610, 8)
        Me.txtIpAddress.Size = New System.Drawing.Size(130, 20)
        Me.txtIpAddress.Name = "txtIpAddress"
        '
        'lblSetup
        '
        Me.lblSetup.AutoSize = True
        Me.lblSetup.Location = New System.Drawing.Point(760, 11)
        Me.lblSetup.Text = ""
        Me.lblSetup.Name = "lblSetup"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 42)
        Me.Label1.Text = My.Resources.LblFuel
        Me.Label1.Name = "Label1"
        '
        'LblOnlineBrennstoff
        '
        Me.LblOnlineBrennstoff.AutoSize = True
        Me.LblOnlineBrennstoff.Location = New System.Drawing.Point(90, 42)
        Me.LblOnlineBrennstoff.Text = ""
        Me.LblOnlineBrennstoff.Name = "LblOnlineBrennstoff"
        '
        'Sekunden
        '
        Me.Sekunden.AutoSize = True
        Me.Sekunden.Location = New System.Drawing.Point(260, 42)
        Me.Sekunden.Text = My.Resources.LblSeconds
        Me.Sekunden.Name = "Sekunden"
        '
        'domainTimeList
        '
        Me.domainTimeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.domainTimeList.FormattingEnabled = True
        Me.domainTimeList.Items.AddRange(New Object() {"30", "60", "120", "300", "600", "1200"})
        Me.domainTimeList.Location = New System.Drawing.Point(330, 38)
        Me.domainTimeList.Size = New System.Drawing.Size(80, 21)
        Me.domainTimeList.Name = "domainTimeList"
        '
        'ChkMedian
        '
        Me.ChkMedian.AutoSize = True
        Me.ChkMedian.Location = New System.Drawing.Point(430, 40)
        Me.ChkMedian.Text = My.Resources.ChkMedian
        Me.ChkMedian.UseVisualStyleBackColor = True
        Me.ChkMedian.Name = "ChkMedian"
        '
        'ButtonOnlinePdfExport
        '
        Me.ButtonOnlinePdfExport.Location = New System.Drawing.Point(560, 36)
        Me.ButtonOnlinePdfExport.Size = New System.Drawing.Size(130, 25)
        Me.ButtonOnlinePdfExport.Text = My.Resources.BtnPdfExport
        Me.ButtonOnlinePdfExport.UseVisualStyleBackColor = True
        Me.ButtonOnlinePdfExport.Name = "ButtonOnlinePdfExport"
        '
        'ButtonPunktPdfExport
        '
        Me.ButtonPunktPdfExport.Location = New System.Drawing.Point(700, 36)
        Me.ButtonPunktPdfExport.Size = New System.Drawing.Size(180, 25)
        Me.ButtonPunktPdfExport.Text = My.Resources.BtnPointMeasurementExport
        Me.ButtonPunktPdfExport.UseVisualStyleBackColor = True
        Me.ButtonPunktPdfExport.Enabled = False
        Me.ButtonPunktPdfExport.Name = "ButtonPunktPdfExport"
        '
        'OnlineButtonPanel
        '
        OnlineButtonPanel.Dock = System.Windows.Forms.DockStyle.Top
        OnlineButtonPanel.Size = New System.Drawing.Size(1092, 68)
        OnlineButtonPanel.Name = "OnlineButtonPanel"
        OnlineButtonPanel.Controls.Add(Me.btnVerbinden)
        OnlineButtonPanel.Controls.Add(Me.btnBreak)
        OnlineButtonPanel.Controls.Add(Me.btnClear)
        OnlineButtonPanel.Controls.Add(Me.chkNetworkConnection)
        OnlineButtonPanel.Controls.Add(Me.Label10)
        OnlineButtonPanel.Controls.Add(Me.txtIpAddress)
        OnlineButtonPanel.Controls.Add(Me.lblSetup)
        OnlineButtonPanel.Controls.Add(Me.Label1)
        OnlineButtonPanel.Controls.Add(Me.LblOnlineBrennstoff)
        OnlineButtonPanel.Controls.Add(Me.Sekunden)
        OnlineButtonPanel.Controls.Add(Me.domainTimeList)
        OnlineButtonPanel.Controls.Add(Me.ChkMedian)
        OnlineButtonPanel.Controls.Add(Me.ButtonOnlinePdfExport)
        OnlineButtonPanel.Controls.Add(Me.ButtonPunktPdfExport)
        '
        'OnlineTabpage
        '
        Me.OnlineTabpage.Location = New System.Drawing.Point(4, 22)
        Me.OnlineTabpage.Padding = New System.Windows.Forms.Padding(3)
        Me.OnlineTabpage.Size = New System.Drawing.Size(1092, 626)
        Me.OnlineTabpage.Text = My.Resources.TabOnline
        Me.OnlineTabpage.UseVisualStyleBackColor = True
        Me.OnlineTabpage.Name = "OnlineTabpage"
        Me.OnlineTabpage.Controls.Add(Me.OnlineChart)
        Me.OnlineTabpage.Controls.Add(Me.OnlineDataGrid)
        Me.OnlineTabpage.Controls.Add(OnlineButtonPanel)
        '
        'chkDisplayMenu
        '
        Me.chkDisplayMenu.AutoSize = True
        Me.chkDisplayMenu.Checked = True
        Me.chkDisplayMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDisplayMenu.Text = My.Resources.ChkDisplayMenu
        Me.chkDisplayMenu.UseVisualStyleBackColor = True
        Me.chkDisplayMenu.Name = "chkDisplayMenu"
        '
        'OnlinePanel
        '
        Me.OnlinePanel.ColumnCount = 3
        Me.OnlinePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OnlinePanel.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me.OnlinePanel.RowCount = 1
        Me.OnlinePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OnlinePanel.Size = New System.Drawing.Size(1086, 600)
        Me.OnlinePanel.Name = "OnlinePanel"
        '
        'BigdisplayTabpage
        '
        Me.BigdisplayTabpage.Location = New System.Drawing.Point(4, 22)
        Me.BigdisplayTabpage.Padding = New System.Windows.Forms.Padding(3)
        Me.BigdisplayTabpage.Size = New System.Drawing.Size(1092, 626)
        Me.BigdisplayTabpage.Text = My.Resources.TabBigDisplay
        Me.BigdisplayTabpage.UseVisualStyleBackColor = True
        Me.BigdisplayTabpage.Name = "BigdisplayTabpage"
        Me.BigdisplayTabpage.Controls.Add(Me.OnlinePanel)
        Me.BigdisplayTabpage.Controls.Add(Me.chkDisplayMenu)
        '
        'KundengesamtTabPage
        '
        Me.KundengesamtTabPage.Location = New System.Drawing.Point(4, 22)
        Me.KundengesamtTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.KundengesamtTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.KundengesamtTabPage.Text = My.Resources.TabOverview
        Me.KundengesamtTabPage.UseVisualStyleBackColor = True
        Me.KundengesamtTabPage.Name = "KundengesamtTabPage"
        Me.KundengesamtTabPage.Controls.Add(Me.KundenDataGridView)
        '
        'KundenEinzelnTabPage
        '
        Me.KundenEinzelnTabPage.Location = New System.Drawing.Point(4, 22)
        Me.KundenEinzelnTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.KundenEinzelnTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.KundenEinzelnTabPage.Text = My.Resources.TabDetails
        Me.KundenEinzelnTabPage.UseVisualStyleBackColor = True
        Me.KundenEinzelnTabPage.AutoScroll = True
        Me.KundenEinzelnTabPage.Name = "KundenEinzelnTabPage"
        Me.KundenEinzelnTabPage.Controls.Add(KundennummerLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.KundennummerTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(KundenAnredeLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.KundenAnredeComboBox)
        Me.KundenEinzelnTabPage.Controls.Add(NameLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.NameTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(AnsprechpartnerLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.AnsprechpartnerTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(StrasseLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.StrasseTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(PLZLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.PLZTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(OrtLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.OrtTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(TelefonLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.TelefonTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(TelefaxLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.TelefaxTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(MobiltelefonLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.MobiltelefonTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(EmailLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.EmailTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(BemerkungLabel)
        Me.KundenEinzelnTabPage.Controls.Add(Me.BemerkungTextBox)
        Me.KundenEinzelnTabPage.Controls.Add(Me.BtnAddCustomer)
        Me.KundenEinzelnTabPage.Controls.Add(Me.BtnDelCustomer)
        '
        'KundenTabControl
        '
        Me.KundenTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KundenTabControl.Location = New System.Drawing.Point(3, 3)
        Me.KundenTabControl.SelectedIndex = 0
        Me.KundenTabControl.Size = New System.Drawing.Size(1086, 620)
        Me.KundenTabControl.Name = "KundenTabControl"
        Me.KundenTabControl.Controls.Add(Me.KundengesamtTabPage)
        Me.KundenTabControl.Controls.Add(Me.KundenEinzelnTabPage)
        '
        'KundenTabPage
        '
        Me.KundenTabPage.Location = New System.Drawing.Point(4, 22)
        Me.KundenTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.KundenTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.KundenTabPage.Text = My.Resources.TabCustomers
        Me.KundenTabPage.UseVisualStyleBackColor = True
        Me.KundenTabPage.Name = "KundenTabPage"
        Me.KundenTabPage.Controls.Add(Me.KundenTabControl)
        Me.KundenTabPage.Controls.Add(Me.KundenBindingNavigator)
        '
        'MessorteEigentümerTabPage
        '
        Me.MessorteEigentümerTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessorteEigentümerTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteEigentümerTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessorteEigentümerTabPage.Text = My.Resources.TabOwner
        Me.MessorteEigentümerTabPage.UseVisualStyleBackColor = True
        Me.MessorteEigentümerTabPage.AutoScroll = True
        Me.MessorteEigentümerTabPage.Name = "MessorteEigentümerTabPage"
        Me.MessorteEigentümerTabPage.Controls.Add(AnlagennummerLabel)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.AnlagennummerTextBox)
        Me.MessorteEigentümerTabPage.Controls.Add(MessortnameLabel)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.MessortnameTextBox)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.WieeigentümerCheckBox)
        Me.MessorteEigentümerTabPage.Controls.Add(StrasseLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.StrasseTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(PLZLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.PLZTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(OrtLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.OrtTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(AnsprechpartnerLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.AnsprechpartnerTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(TelefonLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.TelefonTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(TelefaxLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.TelefaxTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(MobiltelefonLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.MobiltelefonTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(EmailLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.EmailTextBox1)
        Me.MessorteEigentümerTabPage.Controls.Add(BemerkungLabel1)
        Me.MessorteEigentümerTabPage.Controls.Add(Me.BemerkungTextBox1)
        '
        'MessorteInstallationTabPage
        '
        Me.MessorteInstallationTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessorteInstallationTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteInstallationTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessorteInstallationTabPage.Text = My.Resources.TabInstallation
        Me.MessorteInstallationTabPage.UseVisualStyleBackColor = True
        Me.MessorteInstallationTabPage.AutoScroll = True
        Me.MessorteInstallationTabPage.Name = "MessorteInstallationTabPage"
        Me.MessorteInstallationTabPage.Controls.Add(BrennstoffLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.BrennstoffComboBox)
        Me.MessorteInstallationTabPage.Controls.Add(WerksnummerLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.WerksnummerTextBox)
        Me.MessorteInstallationTabPage.Controls.Add(ZählernummerLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.ZählernummerTextBox)
        Me.MessorteInstallationTabPage.Controls.Add(Betriebsdruck_GasLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.Betriebsdruck_GasTextBox)
        Me.MessorteInstallationTabPage.Controls.Add(Leitungsvolumen_GasLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.Leitungsvolumen_GasComboBox)
        Me.MessorteInstallationTabPage.Controls.Add(Leitungsart_GasLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.Leitungsart_GasComboBox)
        Me.MessorteInstallationTabPage.Controls.Add(Öldruck_ÖlLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.Öldruck_ÖlTextBox)
        Me.MessorteInstallationTabPage.Controls.Add(Sprühwinkel_ÖlLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.Sprühwinkel_ÖlTextBox)
        Me.MessorteInstallationTabPage.Controls.Add(Düsengröße_ÖlLabel)
        Me.MessorteInstallationTabPage.Controls.Add(Me.Düsengröße_ÖlTextBox)
        '
        'MessorteKesselTabPage
        '
        Me.MessorteKesselTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessorteKesselTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteKesselTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessorteKesselTabPage.Text = My.Resources.TabBoiler
        Me.MessorteKesselTabPage.UseVisualStyleBackColor = True
        Me.MessorteKesselTabPage.Name = "MessorteKesselTabPage"
        Me.MessorteKesselTabPage.Controls.Add(Kessel_HerstellerLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_HerstellerTextBox)
        Me.MessorteKesselTabPage.Controls.Add(Kessel_TypLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_TypTextBox)
        Me.MessorteKesselTabPage.Controls.Add(Kessel_LeistungLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_LeistungTextBox)
        Me.MessorteKesselTabPage.Controls.Add(Kessel_Leistung_EinheitLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_Leistung_EinheitComboBox)
        Me.MessorteKesselTabPage.Controls.Add(Kessel_HerstellungsjahrLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_HerstellungsjahrTextBox)
        Me.MessorteKesselTabPage.Controls.Add(Me.KesselModellnummerLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_ModellnummerTextBox)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_SernoLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_SeriennummerTextBox)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_RegnoLabel)
        Me.MessorteKesselTabPage.Controls.Add(Me.Kessel_ResgistriernummerTextBox)
        '
        'MessorteBrennerTabPage
        '
        Me.MessorteBrennerTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessorteBrennerTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteBrennerTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessorteBrennerTabPage.Text = My.Resources.TabBurner
        Me.MessorteBrennerTabPage.UseVisualStyleBackColor = True
        Me.MessorteBrennerTabPage.Name = "MessorteBrennerTabPage"
        Me.MessorteBrennerTabPage.Controls.Add(Brenner_HerstellerLabel)
        Me.MessorteBrennerTabPage.Controls.Add(Me.Brenner_HerstellerTextBox)
        Me.MessorteBrennerTabPage.Controls.Add(Brenner_TypLabel)
        Me.MessorteBrennerTabPage.Controls.Add(Me.Brenner_TypTextBox)
        Me.MessorteBrennerTabPage.Controls.Add(Brenner_LeistungLabel)
        Me.MessorteBrennerTabPage.Controls.Add(Me.Brenner_LeistungTextBox)
        Me.MessorteBrennerTabPage.Controls.Add(Brenner_Leistung_EinheitLabel)
        Me.MessorteBrennerTabPage.Controls.Add(Me.Brenner_Leistung_EinheitComboBox)
        Me.MessorteBrennerTabPage.Controls.Add(Brenner_HerstellungsjahrLabel)
        Me.MessorteBrennerTabPage.Controls.Add(Me.Brenner_HerstellungsjahrTextBox)
        Me.MessorteBrennerTabPage.Controls.Add(Brenner_ArtikelnummerLabel)
        Me.MessorteBrennerTabPage.Controls.Add(Me.Brenner_ArtikelnummerTextBox)
        Me.MessorteBrennerTabPage.Controls.Add(Brenner_SeriennummerLabel)
        Me.MessorteBrennerTabPage.Controls.Add(Me.Brenner_SeriennummerTextBox)
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1092, 626)
        Me.TabPage1.Text = My.Resources.TabEngine
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Controls.Add(Motor_HerstellerLabel)
        Me.TabPage1.Controls.Add(Me.Motor_HerstellerTextBox)
        Me.TabPage1.Controls.Add(Motor_TypLabel)
        Me.TabPage1.Controls.Add(Me.Motor_TypTextBox)
        Me.TabPage1.Controls.Add(Motor_LeistungLabel)
        Me.TabPage1.Controls.Add(Me.Motor_LeistungTextBox)
        Me.TabPage1.Controls.Add(Motor_Leistung_EinheitLabel)
        Me.TabPage1.Controls.Add(Me.Motor_Leistung_EinheitComboBox)
        Me.TabPage1.Controls.Add(Motor_HerstellungsjahrLabel)
        Me.TabPage1.Controls.Add(Me.Motor_HerstellungsjahrTextBox)
        Me.TabPage1.Controls.Add(Motor_ModellnummerLabel)
        Me.TabPage1.Controls.Add(Me.Motor_ModellnummerTextBox)
        Me.TabPage1.Controls.Add(Motor_SeriennummerLabel)
        Me.TabPage1.Controls.Add(Me.Motor_SeriennummerTextBox)
        '
        'MessorteEinzelnTabControl
        '
        Me.MessorteEinzelnTabControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessorteEinzelnTabControl.Location = New System.Drawing.Point(3, 3)
        Me.MessorteEinzelnTabControl.SelectedIndex = 0
        Me.MessorteEinzelnTabControl.Size = New System.Drawing.Size(1086, 580)
        Me.MessorteEinzelnTabControl.Name = "MessorteEinzelnTabControl"
        Me.MessorteEinzelnTabControl.Controls.Add(Me.MessorteEigentümerTabPage)
        Me.MessorteEinzelnTabControl.Controls.Add(Me.MessorteInstallationTabPage)
        Me.MessorteEinzelnTabControl.Controls.Add(Me.MessorteKesselTabPage)
        Me.MessorteEinzelnTabControl.Controls.Add(Me.MessorteBrennerTabPage)
        Me.MessorteEinzelnTabControl.Controls.Add(Me.TabPage1)
        '
        'MessorteEinzelnTabPage
        '
        Me.MessorteEinzelnTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessorteEinzelnTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteEinzelnTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessorteEinzelnTabPage.Text = My.Resources.TabDetails
        Me.MessorteEinzelnTabPage.UseVisualStyleBackColor = True
        Me.MessorteEinzelnTabPage.Name = "MessorteEinzelnTabPage"
        Me.MessorteEinzelnTabPage.Controls.Add(Me.MessorteEinzelnTabControl)
        Me.MessorteEinzelnTabPage.Controls.Add(Me.BtnAddMeasurementplace)
        Me.MessorteEinzelnTabPage.Controls.Add(Me.BtnDelMeasurementplace)
        '
        'MessorteGesamtTabPage
        '
        Me.MessorteGesamtTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessorteGesamtTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteGesamtTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessorteGesamtTabPage.Text = My.Resources.TabOverview
        Me.MessorteGesamtTabPage.UseVisualStyleBackColor = True
        Me.MessorteGesamtTabPage.Name = "MessorteGesamtTabPage"
        Me.MessorteGesamtTabPage.Controls.Add(Me.MessorteDataGridView)
        '
        'MessorteTabControl
        '
        Me.MessorteTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessorteTabControl.Location = New System.Drawing.Point(3, 3)
        Me.MessorteTabControl.SelectedIndex = 0
        Me.MessorteTabControl.Size = New System.Drawing.Size(1086, 620)
        Me.MessorteTabControl.Name = "MessorteTabControl"
        Me.MessorteTabControl.Controls.Add(Me.MessorteGesamtTabPage)
        Me.MessorteTabControl.Controls.Add(Me.MessorteEinzelnTabPage)
        '
        'MessorteTabPage
        '
        Me.MessorteTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessorteTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessorteTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessorteTabPage.Text = My.Resources.TabSites
        Me.MessorteTabPage.UseVisualStyleBackColor = True
        Me.MessorteTabPage.Name = "MessorteTabPage"
        Me.MessorteTabPage.Controls.Add(Me.MessorteTabControl)
        Me.MessorteTabPage.Controls.Add(Me.MessorteBindingNavigator)
        Me.MessorteTabPage.Controls.Add(Me.MessorteInfoLabel)
        '
        'MessungenGesamtTabPage
        '
        Me.MessungenGesamtTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessungenGesamtTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessungenGesamtTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessungenGesamtTabPage.Text = My.Resources.TabOverview
        Me.MessungenGesamtTabPage.UseVisualStyleBackColor = True
        Me.MessungenGesamtTabPage.Name = "MessungenGesamtTabPage"
        Me.MessungenGesamtTabPage.Controls.Add(Me.MessungenDataGridView)
        '
        'MessungenTabControl
        '
        Me.MessungenTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessungenTabControl.Location = New System.Drawing.Point(3, 3)
        Me.MessungenTabControl.SelectedIndex = 0
        Me.MessungenTabControl.Size = New System.Drawing.Size(1086, 620)
        Me.MessungenTabControl.Name = "MessungenTabControl"
        Me.MessungenTabControl.Controls.Add(Me.MessungenGesamtTabPage)
        '
        'NeueMessungButton
        '
        Me.NeueMessungButton.Location = New System.Drawing.Point(0, 0)
        Me.NeueMessungButton.Size = New System.Drawing.Size(160, 25)
        Me.NeueMessungButton.Text = My.Resources.BtnNewMeasurement
        Me.NeueMessungButton.UseVisualStyleBackColor = True
        Me.NeueMessungButton.Name = "NeueMessungButton"
        '
        'ButtonPdfExportPunktMessungen
        '
        Me.ButtonPdfExportPunktMessungen.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPdfExportPunktMessungen.Size = New System.Drawing.Size(180, 25)
        Me.ButtonPdfExportPunktMessungen.Text = My.Resources.BtnExportMeasurements
        Me.ButtonPdfExportPunktMessungen.UseVisualStyleBackColor = True
        Me.ButtonPdfExportPunktMessungen.Name = "ButtonPdfExportPunktMessungen"
        '
        'MessungenButtonPanel
        '
        MessungenButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        MessungenButtonPanel.Size = New System.Drawing.Size(1092, 33)
        MessungenButtonPanel.Name = "MessungenButtonPanel"
        MessungenButtonPanel.Controls.Add(Me.NeueMessungButton)
        MessungenButtonPanel.Controls.Add(Me.ButtonPdfExportPunktMessungen)
        '
        'MessungenTabPage
        '
        Me.MessungenTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MessungenTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessungenTabPage.Size = New System.Drawing.Size(1092, 626)
        Me.MessungenTabPage.Text = My.Resources.TabMeasurements
        Me.MessungenTabPage.UseVisualStyleBackColor = True
        Me.MessungenTabPage.Name = "MessungenTabPage"
        Me.MessungenTabPage.Controls.Add(Me.MessungenTabControl)
        Me.MessungenTabPage.Controls.Add(MessungenButtonPanel)
        Me.MessungenTabPage.Controls.Add(Me.MessungenBindingNavigator)
        Me.MessungenTabPage.Controls.Add(Me.MessungenInfoLabel)
        '
        'MessdatenTabpage
        '
        Me.MessdatenTabpage.Location = New System.Drawing.Point(4, 22)
        Me.MessdatenTabpage.Padding = New System.Windows.Forms.Padding(3)
        Me.MessdatenTabpage.Size = New System.Drawing.Size(1092, 626)
        Me.MessdatenTabpage.Text = My.Resources.TabMeasuredData
        Me.MessdatenTabpage.UseVisualStyleBackColor = True
        Me.MessdatenTabpage.Name = "MessdatenTabpage"
        Me.MessdatenTabpage.Controls.Add(Me.MessdatenTabControl)
        Me.MessdatenTabpage.Controls.Add(MessdatenButtonPanel)
        Me.MessdatenTabpage.Controls.Add(Me.MessdatenInfoLabel)
        '
        'MainTabControl
        '
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Location = New System.Drawing.Point(0, 24)
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(1100, 674)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.Controls.Add(Me.KundenTabPage)
        Me.MainTabControl.Controls.Add(Me.MessorteTabPage)
        Me.MainTabControl.Controls.Add(Me.MessungenTabPage)
        Me.MainTabControl.Controls.Add(Me.MessdatenTabpage)
        Me.MainTabControl.Controls.Add(Me.OnlineTabpage)
        Me.MainTabControl.Controls.Add(Me.BigdisplayTabpage)
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 660)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.MainStatusStrip)
        Me.Controls.Add(Me.MainProgramMenuStrip)
        Me.MainMenuStrip = Me.MainProgramMenuStrip
        Me.Name = "MainFrm"
        Me.Text = My.Resources.MainTitle
        CType(Me.OnlineChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MeasurementsChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OnlineDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessdatenDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessungenDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessorteDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KundenDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessungenBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessorteBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KundenBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessdatenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessungenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessorteBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KundenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DAS5DatabaseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabControl.ResumeLayout(False)
        Me.MainTabControl.PerformLayout()
        Me.MessdatenTabpage.ResumeLayout(False)
        Me.MessdatenTabpage.PerformLayout()
        Me.MessungenTabPage.ResumeLayout(False)
        Me.MessungenTabPage.PerformLayout()
        MessungenButtonPanel.ResumeLayout(False)
        MessungenButtonPanel.PerformLayout()
        Me.MessungenTabControl.ResumeLayout(False)
        Me.MessungenTabControl.PerformLayout()
        Me.MessungenGesamtTabPage.ResumeLayout(False)
        Me.MessungenGesamtTabPage.PerformLayout()
        Me.MessorteTabPage.ResumeLayout(False)
        Me.MessorteTabPage.PerformLayout()
        Me.MessorteTabControl.ResumeLayout(False)
        Me.MessorteTabControl.PerformLayout()
        Me.MessorteGesamtTabPage.ResumeLayout(False)
        Me.MessorteGesamtTabPage.PerformLayout()
        Me.MessorteEinzelnTabPage.ResumeLayout(False)
        Me.MessorteEinzelnTabPage.PerformLayout()
        Me.MessorteEinzelnTabControl.ResumeLayout(False)
        Me.MessorteEinzelnTabControl.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.MessorteBrennerTabPage.ResumeLayout(False)
        Me.MessorteBrennerTabPage.PerformLayout()
        Me.MessorteKesselTabPage.ResumeLayout(False)
        Me.MessorteKesselTabPage.PerformLayout()
        Me.MessorteInstallationTabPage.ResumeLayout(False)
        Me.MessorteInstallationTabPage.PerformLayout()
        Me.MessorteEigentümerTabPage.ResumeLayout(False)
        Me.MessorteEigentümerTabPage.PerformLayout()
        Me.KundenTabPage.ResumeLayout(False)
        Me.KundenTabPage.PerformLayout()
        Me.KundenTabControl.ResumeLayout(False)
        Me.KundenTabControl.PerformLayout()
        Me.KundenEinzelnTabPage.ResumeLayout(False)
        Me.KundenEinzelnTabPage.PerformLayout()
        Me.KundengesamtTabPage.ResumeLayout(False)
        Me.KundengesamtTabPage.PerformLayout()
        Me.BigdisplayTabpage.ResumeLayout(False)
        Me.BigdisplayTabpage.PerformLayout()
        Me.OnlinePanel.ResumeLayout(False)
        Me.OnlinePanel.PerformLayout()
        Me.OnlineTabpage.ResumeLayout(False)
        Me.OnlineTabpage.PerformLayout()
        OnlineButtonPanel.ResumeLayout(False)
        OnlineButtonPanel.PerformLayout()
        MessdatenButtonPanel.ResumeLayout(False)
        MessdatenButtonPanel.PerformLayout()
        Me.MessdatenTabControl.ResumeLayout(False)
        Me.MessdatenTabControl.PerformLayout()
        Me.MessdatenNumerischTabPage.ResumeLayout(False)
        Me.MessdatenNumerischTabPage.PerformLayout()
        Me.MessdatenGrafischTabPage.ResumeLayout(False)
        Me.MessdatenGrafischTabPage.PerformLayout()
        MessdatenPunktePanel.ResumeLayout(False)
        MessdatenPunktePanel.PerformLayout()
        Me.MessungenBindingNavigator.ResumeLayout(False)
        Me.MessungenBindingNavigator.PerformLayout()
        Me.MessorteBindingNavigator.ResumeLayout(False)
        Me.MessorteBindingNavigator.PerformLayout()
        Me.KundenBindingNavigator.ResumeLayout(False)
        Me.KundenBindingNavigator.PerformLayout()
        Me.KundenDataGridViewContextMenuStrip.ResumeLayout(False)
        Me.KundenDataGridViewContextMenuStrip.PerformLayout()
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        Me.MainProgramMenuStrip.ResumeLayout(False)
        Me.MainProgramMenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        AddHandler Me.ButtonPdfExport.Click, AddressOf ButtonPdfExport_Click
        AddHandler Me.ButtonOnlinePdfExport.Click, AddressOf ButtonPdfExport_Click
        AddHandler Me.ButtonPdfExportPunkt.Click, AddressOf ButtonPdfExportPunkt_Click
        AddHandler Me.ButtonPunktPdfExport.Click, AddressOf ButtonPdfExportPunkt_Click
        AddHandler Me.ButtonPdfExportPunktMessungen.Click, AddressOf ButtonPdfExportPunktMessungen_Click
        AddHandler Me.btnMedianvalue.Click, AddressOf btnMedianvalue_Click
        AddHandler Me.VerlaufsmessungVonKarteEinlesenToolStripMenuItem.Click, AddressOf VerlaufsmessungVonKarteEinlesenToolStripMenuItem_Click
        AddHandler Me.ChkMedian.CheckedChanged, AddressOf ChkMedian_CheckedChanged
        AddHandler Me.btnBreak.Click, AddressOf btnBreak_Click
        AddHandler Me.DeutschToolStripMenuItem.Click, AddressOf DeutschToolStripMenuItem_Click
        AddHandler Me.EnglishToolStripMenuItem.Click, AddressOf EnglishToolStripMenuItem_Click
        AddHandler Me.FrancaisToolStripMenuItem.Click, AddressOf FrancaisToolStripMenuItem_Click
        AddHandler Me.CroatianToolStripMenuItem.Click, AddressOf CroatianToolStripMenuItem_Click
        AddHandler Me.BtnAddCustomer.Click, AddressOf BtnAddCustomer_Click
        AddHandler Me.BtnAddMeasurementplace.Click, AddressOf BtnAddMeasurementplace_Click
        AddHandler Me.BtnDelCustomer.Click, AddressOf BtnDelCustomer_Click
        AddHandler Me.BtnDelMeasurementplace.Click, AddressOf BtnDelMeasurementplace_Click
        AddHandler Me.HilfeToolStripMenuItem.Click, AddressOf Hilfe_Click
        AddHandler Me.btnVerbinden.Click, AddressOf btnVerbinden_Click
        AddHandler Me.btnClear.Click, AddressOf btnClear_Click
        AddHandler Me.OnlineDataGrid.CellContentClick, AddressOf OnlineDataGrid_CellContentClick

    End Sub

    Friend WithEvents MainProgramMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents KundenTabPage As System.Windows.Forms.TabPage
    Friend WithEvents KundenTabControl As System.Windows.Forms.TabControl
    Friend WithEvents KundenEinzelnTabPage As System.Windows.Forms.TabPage
    Friend WithEvents KundengesamtTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MessorteTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DAS5DatabaseDataSet As DAS51.DAS5DatabaseDataSet
    Friend WithEvents KundenBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableAdapterManager As DAS51.DAS5DatabaseDataSetTableAdapters.TableAdapterManager
    Friend WithEvents KundenDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents AnsprechpartnerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TelefaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TelefonTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrtTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PLZTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StrasseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KundennummerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KundenAnredeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MobiltelefonTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BemerkungTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KundenBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KundenBindingNavigatorOwnDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents EinstellungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenbankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessorteTabControl As System.Windows.Forms.TabControl
    Friend WithEvents MessorteEinzelnTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MessorteGesamtTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MessorteDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents MessorteBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MessorteBindingNavigatorMessorteDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents MessorteEinzelnTabControl As System.Windows.Forms.TabControl
    Friend WithEvents MessorteEigentümerTabPage As System.Windows.Forms.TabPage
    Friend WithEvents AnlagennummerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MessorteInstallationTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MessorteKesselTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MessorteBrennerTabPage As System.Windows.Forms.TabPage
    Friend WithEvents BemerkungTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MobiltelefonTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents EmailTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TelefaxTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TelefonTextBox1 As System.Windows.Forms.TextBox

End Class
