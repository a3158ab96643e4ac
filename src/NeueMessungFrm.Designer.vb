<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NeueMessungFrm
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NeueMessungFrm))
        Dim TypMessungLabel As System.Windows.Forms.Label
        Dim BemerkungLabel As System.Windows.Forms.Label
        Me.TypComboBox = New System.Windows.Forms.ComboBox()
        Me.CSVFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.OnlineOfflineTabControl = New System.Windows.Forms.TabControl()
        Me.OnlineTabPage = New System.Windows.Forms.TabPage()
        Me.VerlaufOnlineStopButton = New System.Windows.Forms.Button()
        Me.VerlaufOnlineStartButton = New System.Windows.Forms.Button()
        Me.PunktOnlineDataEndButton = New System.Windows.Forms.Button()
        Me.PunktOnlineDataAddButton = New System.Windows.Forms.Button()
        Me.DemodatenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DAS5DatabaseDataSet = New DAS51.DAS5DatabaseDataSet()
        Me.MessungenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MessungenTableAdapter = New DAS51.DAS5DatabaseDataSetTableAdapters.MessungenTableAdapter()
        Me.TableAdapterManager = New DAS51.DAS5DatabaseDataSetTableAdapters.TableAdapterManager()
        Me.BemerkungTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.INTERVAL_ComboBox = New System.Windows.Forms.ComboBox()
        Me.DURATION_ComboBox = New System.Windows.Forms.ComboBox()
        Me.StopTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WBTimer = New System.Windows.Forms.Timer(Me.components)
        TypMessungLabel = New System.Windows.Forms.Label()
        BemerkungLabel = New System.Windows.Forms.Label()
        Me.OnlineOfflineTabControl.SuspendLayout()
        Me.OnlineTabPage.SuspendLayout()
        CType(Me.DAS5DatabaseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessungenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TypMessungLabel
        '
        resources.ApplyResources(TypMessungLabel, "TypMessungLabel")
        TypMessungLabel.ImageKey = My.Resources.Value00
        TypMessungLabel.Name = "TypMessungLabel"
        Me.ToolTip.SetToolTip(TypMessungLabel, My.Resources.Value00)
        '
        'BemerkungLabel
        '
        resources.ApplyResources(BemerkungLabel, "BemerkungLabel")
        BemerkungLabel.ImageKey = My.Resources.Value00
        BemerkungLabel.Name = "BemerkungLabel"
        Me.ToolTip.SetToolTip(BemerkungLabel, My.Resources.Value00)
        '
        'TypComboBox
        '
        resources.ApplyResources(Me.TypComboBox, "TypComboBox")
        Me.TypComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypComboBox.FormattingEnabled = True
        Me.TypComboBox.Items.AddRange(New Object() {resources.GetString("TypComboBox.Items"), resources.GetString("TypComboBox.Items1")})
        Me.TypComboBox.Name = "TypComboBox"
        Me.ToolTip.SetToolTip(Me.TypComboBox, My.Resources.Value00)
        '
        'CSVFileDialog
        '
        Me.CSVFileDialog.Filter = My.Resources.Value00
        Me.CSVFileDialog.Title = My.Resources.Value00
        '
        'OnlineOfflineTabControl
        '
        resources.ApplyResources(Me.OnlineOfflineTabControl, "OnlineOfflineTabControl")
        Me.OnlineOfflineTabControl.Controls.Add(Me.OnlineTabPage)
        Me.OnlineOfflineTabControl.Name = "OnlineOfflineTabControl"
        Me.OnlineOfflineTabControl.SelectedIndex = 0
        Me.ToolTip.SetToolTip(Me.OnlineOfflineTabControl, My.Resources.Value00)
        '
        'OnlineTabPage
        '
        resources.ApplyResources(Me.OnlineTabPage, "OnlineTabPage")
        Me.OnlineTabPage.Controls.Add(Me.VerlaufOnlineStopButton)
        Me.OnlineTabPage.Controls.Add(Me.VerlaufOnlineStartButton)
        Me.OnlineTabPage.Controls.Add(Me.PunktOnlineDataEndButton)
        Me.OnlineTabPage.Controls.Add(Me.PunktOnlineDataAddButton)
        Me.OnlineTabPage.Name = "OnlineTabPage"
        Me.ToolTip.SetToolTip(Me.OnlineTabPage, My.Resources.Value00)
        Me.OnlineTabPage.ToolTipText = My.Resources.Value00
        Me.OnlineTabPage.UseVisualStyleBackColor = True
        '
        'VerlaufOnlineStopButton
        '
        resources.ApplyResources(Me.VerlaufOnlineStopButton, "VerlaufOnlineStopButton")
        Me.VerlaufOnlineStopButton.ImageKey = My.Resources.Value00
        Me.VerlaufOnlineStopButton.Name = "VerlaufOnlineStopButton"
        Me.ToolTip.SetToolTip(Me.VerlaufOnlineStopButton, My.Resources.Value00)
        Me.VerlaufOnlineStopButton.UseVisualStyleBackColor = True
        '
        'VerlaufOnlineStartButton
        '
        resources.ApplyResources(Me.VerlaufOnlineStartButton, "VerlaufOnlineStartButton")
        Me.VerlaufOnlineStartButton.ImageKey = My.Resources.Value00
        Me.VerlaufOnlineStartButton.Name = "VerlaufOnlineStartButton"
        Me.ToolTip.SetToolTip(Me.VerlaufOnlineStartButton, My.Resources.Value00)
        Me.VerlaufOnlineStartButton.UseVisualStyleBackColor = True
        '
        'PunktOnlineDataEndButton
        '
        resources.ApplyResources(Me.PunktOnlineDataEndButton, "PunktOnlineDataEndButton")
        Me.PunktOnlineDataEndButton.ImageKey = My.Resources.Value00
        Me.PunktOnlineDataEndButton.Name = "PunktOnlineDataEndButton"
        Me.ToolTip.SetToolTip(Me.PunktOnlineDataEndButton, My.Resources.Value00)
        Me.PunktOnlineDataEndButton.UseVisualStyleBackColor = True
        '
        'PunktOnlineDataAddButton
        '
        resources.ApplyResources(Me.PunktOnlineDataAddButton, "PunktOnlineDataAddButton")
        Me.PunktOnlineDataAddButton.ImageKey = My.Resources.Value00
        Me.PunktOnlineDataAddButton.Name = "PunktOnlineDataAddButton"
        Me.ToolTip.SetToolTip(Me.PunktOnlineDataAddButton, My.Resources.Value00)
        Me.PunktOnlineDataAddButton.UseVisualStyleBackColor = True
        '
        'DemodatenTimer
        '
        Me.DemodatenTimer.Interval = 1000
        '
        'DAS5DatabaseDataSet
        '
        Me.DAS5DatabaseDataSet.DataSetName = "DAS5DatabaseDataSet"
        Me.DAS5DatabaseDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MessungenBindingSource
        '
        Me.MessungenBindingSource.DataMember = "Messungen"
        Me.MessungenBindingSource.DataSource = Me.DAS5DatabaseDataSet
        '
        'MessungenTableAdapter
        '
        Me.MessungenTableAdapter.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.KundenTableAdapter = Nothing
        Me.TableAdapterManager.MessdatenTableAdapter = Nothing
        Me.TableAdapterManager.MessorteTableAdapter = Nothing
        Me.TableAdapterManager.MessungenTableAdapter = Me.MessungenTableAdapter
        Me.TableAdapterManager.UpdateOrder = DAS51.DAS5DatabaseDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        '
        'BemerkungTextBox
        '
        resources.ApplyResources(Me.BemerkungTextBox, "BemerkungTextBox")
        Me.BemerkungTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MessungenBindingSource, "Bemerkung", True))
        Me.BemerkungTextBox.Name = "BemerkungTextBox"
        Me.ToolTip.SetToolTip(Me.BemerkungTextBox, My.Resources.Value00)
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ImageKey = My.Resources.Value00
        Me.Label1.Name = "Label1"
        Me.ToolTip.SetToolTip(Me.Label1, My.Resources.Value00)
        '
        'ToolTip
        '
        Me.ToolTip.AutomaticDelay = 50
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 50
        Me.ToolTip.ReshowDelay = 10
        Me.ToolTip.UseAnimation = False
        Me.ToolTip.UseFading = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ImageKey = My.Resources.Value00
        Me.Label3.Name = "Label3"
        Me.ToolTip.SetToolTip(Me.Label3, My.Resources.Value00)
        '
        'INTERVAL_ComboBox
        '
        resources.ApplyResources(Me.INTERVAL_ComboBox, "INTERVAL_ComboBox")
        Me.INTERVAL_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.INTERVAL_ComboBox.FormattingEnabled = True
        Me.INTERVAL_ComboBox.Items.AddRange(New Object() {resources.GetString("INTERVAL_ComboBox.Items"), resources.GetString("INTERVAL_ComboBox.Items1"), resources.GetString("INTERVAL_ComboBox.Items2"), resources.GetString("INTERVAL_ComboBox.Items3"), resources.GetString("INTERVAL_ComboBox.Items4"), resources.GetString("INTERVAL_ComboBox.Items5"), resources.GetString("INTERVAL_ComboBox.Items6"), resources.GetString("INTERVAL_ComboBox.Items7")})
        Me.INTERVAL_ComboBox.Name = "INTERVAL_ComboBox"
        Me.ToolTip.SetToolTip(Me.INTERVAL_ComboBox, My.Resources.Value00)
        '
        'DURATION_ComboBox
        '
        resources.ApplyResources(Me.DURATION_ComboBox, "DURATION_ComboBox")
        Me.DURATION_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DURATION_ComboBox.FormattingEnabled = True
        Me.DURATION_ComboBox.Items.AddRange(New Object() {resources.GetString("DURATION_ComboBox.Items"), resources.GetString("DURATION_ComboBox.Items1"), resources.GetString("DURATION_ComboBox.Items2"), resources.GetString("DURATION_ComboBox.Items3"), resources.GetString("DURATION_ComboBox.Items4"), resources.GetString("DURATION_ComboBox.Items5"), resources.GetString("DURATION_ComboBox.Items6"), resources.GetString("DURATION_ComboBox.Items7"), resources.GetString("DURATION_ComboBox.Items8"), resources.GetString("DURATION_ComboBox.Items9"), resources.GetString("DURATION_ComboBox.Items10"), resources.GetString("DURATION_ComboBox.Items11"), resources.GetString("DURATION_ComboBox.Items12")})
        Me.DURATION_ComboBox.Name = "DURATION_ComboBox"
        Me.ToolTip.SetToolTip(Me.DURATION_ComboBox, My.Resources.Value00)
        '
        'StopTimer
        '
        Me.StopTimer.Interval = 333
        '
        'WBTimer
        '
        Me.WBTimer.Enabled = True
        '
        'NeueMessungFrm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DURATION_ComboBox)
        Me.Controls.Add(Me.INTERVAL_ComboBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(BemerkungLabel)
        Me.Controls.Add(Me.BemerkungTextBox)
        Me.Controls.Add(Me.OnlineOfflineTabControl)
        Me.Controls.Add(Me.TypComboBox)
        Me.Controls.Add(TypMessungLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NeueMessungFrm"
        Me.ToolTip.SetToolTip(Me, My.Resources.Value00)
        Me.OnlineOfflineTabControl.ResumeLayout(False)
        Me.OnlineTabPage.ResumeLayout(False)
        CType(Me.DAS5DatabaseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessungenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TypComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CSVFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OnlineOfflineTabControl As System.Windows.Forms.TabControl
    Friend WithEvents OnlineTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PunktOnlineDataAddButton As System.Windows.Forms.Button
    Friend WithEvents PunktOnlineDataEndButton As System.Windows.Forms.Button
    Friend WithEvents VerlaufOnlineStopButton As System.Windows.Forms.Button
    Friend WithEvents VerlaufOnlineStartButton As System.Windows.Forms.Button
    Friend WithEvents DemodatenTimer As System.Windows.Forms.Timer
    Friend WithEvents DAS5DatabaseDataSet As DAS51.DAS5DatabaseDataSet
    Friend WithEvents MessungenBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MessungenTableAdapter As DAS51.DAS5DatabaseDataSetTableAdapters.MessungenTableAdapter
    Friend WithEvents TableAdapterManager As DAS51.DAS5DatabaseDataSetTableAdapters.TableAdapterManager
    Friend WithEvents BemerkungTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StopTimer As System.Windows.Forms.Timer
    Friend WithEvents INTERVAL_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DURATION_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents WBTimer As System.Windows.Forms.Timer
End Class
