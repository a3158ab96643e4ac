Imports System
Imports System.Windows.Forms
Imports System.Threading
Imports System.Threading.Thread
Imports System.Drawing
Imports System.Array
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms
Imports System.Threading.Timer
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no initializer, so it stays Nothing until something assigns a container. Any code that
    ''' disposes it or adds components to it must check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets a method in this class subscribe with a Handles btnClear.Click clause. The
    ''' subscription follows the field: assigning another Button detaches the handler from the old
    ''' one and attaches it to the new one.
    ''' </summary>
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Sekunden As System.Windows.Forms.Label
    ''' <summary>
    ''' While no entry is chosen, SelectedIndex is -1 and SelectedItem is Nothing. Code that reads
    ''' the selection has to allow for both.
    ''' </summary>
    Friend WithEvents domainTimeList As System.Windows.Forms.ComboBox
    Friend WithEvents OnlinePanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' CheckedChanged is raised whenever Checked changes, including assignments made from code. A
    ''' Handles method for it also runs during programmatic setup, not only on user clicks.
    ''' </summary>
    Friend WithEvents ChkMedian As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Friend gives every type in the same assembly read and write access to these buttons. Any of
    ''' them can replace a button, which also moves its Handles subscriptions.
    ''' </summary>
    Friend WithEvents ButtonPdfExport As System.Windows.Forms.Button
    Friend WithEvents ButtonOnlinePdfExport As System.Windows.Forms.Button
    Friend WithEvents ButtonPdfExportPunkt As System.Windows.Forms.Button
    Friend WithEvents ButtonPunktPdfExport As System.Windows.Forms.Button
    Friend WithEvents ButtonPdfExportPunktMessungen As System.Windows.Forms.Button
    ''' <summary>
    ''' The threading rules of ReadData apply here as well. DoWork must not touch controls, and
    ''' RunWorkerAsync throws if this worker is still running.
    ''' </summary>
    Friend WithEvents DisplayData As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Like the other WithEvents buttons, it is Nothing until assigned. Reading its properties
    ''' before then throws NullReferenceException.
    ''' </summary>
    Friend WithEvents btnMedianvalue As System.Windows.Forms.Button
    ''' <summary>
    ''' A ToolStripMenuItem raises Click only when it is enabled and visible. Disabling it
    ''' suppresses its handler without removing the subscription.
    ''' </summary>
    Friend WithEvents VerlaufsmessungVonKarteEinlesenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblOnlineBrennstoff As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBreak As System.Windows.Forms.Button
    ''' <summary>
    ''' Sub-items of a menu item appear in its DropDownItems collection, not as separate top-level
    ''' menu entries.
    ''' </summary>
    Friend WithEvents SpracheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' CheckOnClick is False by default, so the Checked mark on these items does not toggle by
    ''' itself. Showing which one is active is left to the handlers.
    ''' </summary>
    Friend WithEvents DeutschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrancaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each button raises its own Click event. Two buttons never share a handler unless one method
    ''' lists both in its Handles clause.
    ''' </summary>
    Friend WithEvents BtnAddCustomer As System.Windows.Forms.Button
    Friend WithEvents BtnAddMeasurementplace As System.Windows.Forms.Button
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnDelCustomer As System.Windows.Forms.Button
    Friend WithEvents BtnDelMeasurementplace As System.Windows.Forms.Button
    ''' <summary>
    ''' Text returns whatever was typed, with no format check. Any parsing, for example with
    ''' System.Net.IPAddress.TryParse, has to reject malformed input on its own.
    ''' </summary>
    Friend WithEvents txtIpAddress As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The default ThreeState is False, so Checked is only ever True or False here.
    ''' </summary>
    Friend WithEvents chkNetworkConnection As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A single ToolTip component serves many controls. Each control's text is registered on this
    ''' instance with SetToolTip, and that text stays tied to the control until it is replaced.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Column objects are members of a grid's Columns collection. Holding them as fields lets code
    ''' reach a column by reference, which stays valid if users reorder columns or their
    ''' DisplayIndex changes.
    ''' </summary>
    Friend WithEvents Kundennummer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Anrede As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The numbers in these names do not follow declaration order. They say nothing about a
    ''' column's Index or DisplayIndex in its grid.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mobiltelefon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cell values of a text box column are typed Object. An empty cell can hold Nothing or
    ''' DBNull.Value, so converting one with CStr or CDbl needs a check first.
    ''' </summary>
    Friend WithEvents ValueName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A check box cell's Value may be Nothing or DBNull for a new row. A click is committed to
    ''' Value only when the cell leaves edit mode, unless CommitEdit is called.
    ''' </summary>
    Friend WithEvents ValueDraw As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ValueBigdisplay As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Bemerkung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Techniker As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A control placed on a TabPage is created with the page, but it is not shown until that page
    ''' is selected.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Kessel_RegnoLabel As System.Windows.Forms.Label
    Friend WithEvents Kessel_SernoLabel As System.Windows.Forms.Label
    Friend WithEvents KesselModellnummerLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' These text boxes hold free text. Nothing in their declared type restricts their content to
    ''' digits or any other format.
    ''' </summary>
    Friend WithEvents Kessel_ResgistriernummerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Kessel_SeriennummerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Kessel_ModellnummerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Motor_ModellnummerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Motor_SeriennummerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Motor_HerstellungsjahrTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Motor_LeistungTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Motor_TypTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Motor_HerstellerTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' If DropDownStyle allows typing, Text can differ from every entry in Items. Code that needs a
    ''' listed value should read SelectedItem or SelectedIndex rather than Text.
    ''' </summary>
    Friend WithEvents Motor_Leistung_EinheitComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A TableLayoutPanel holds one control per cell. Adding a control to an occupied cell moves it
    ''' to the next free cell instead of overlapping.
    ''' </summary>
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' A column bound to a data source gets its values through DataPropertyName. Renaming this
    ''' field does not change which source field the column shows.
    ''' </summary>
    Friend WithEvents DatumUhrzeitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Normiert As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KUNDENIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MESSORTIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MESSUNGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MESSDATENIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents O2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CODataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_Einheit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NODataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NO_Einheit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NO2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NO2_Einheit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOx_Einheit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SO2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SO2_Einheit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents H2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents H2_Einheit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S6_Einheit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CxHyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Temp_Gas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Temp_Luft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Temp_Kessel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Luftdruck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LambdaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VerlusteDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EtaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Taupunkt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZugDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_CO_U As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Flow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Temp1_DeltaT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Temp2_DeltaT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeriennummerDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Despite being a DataGridView column, its cell values still arrive as Object. Treating them
    ''' as numbers needs an explicit conversion.
    ''' </summary>
    Friend WithEvents Einheit1_Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reserved_N1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reserved_N2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A non-ASCII identifier is legal in Visual Basic. The source file must be saved in an
    ''' encoding that preserves the character, or the declaration and every reference stop
    ''' compiling.
    ''' </summary>
    Friend WithEvents Ölderivat_Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Russzahl_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Russzahl_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Russzahl_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' It is declared beside the other menu items but is its own field. A handler subscribed to one
    ''' of the others does not run for this one.
    ''' </summary>
    Friend WithEvents CroatianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

    ''' <summary>
    ''' Measured values and their units are kept as text, in Value/Unit pairs. Every pair starts as
    ''' Nothing, so calling Length or Trim on a field that has not been filled yet throws. Parsing
    ''' depends on the current culture: Double.Parse under de-DE reads "20,5" as 20.5 but "20.5" as
    ''' 205. The same text can give a different number after the culture changes.
    ''' </summary>
    Public HM_O2_Value As String
    ''' <summary>
    ''' Value and Unit are independent fields, and nothing in their declarations ties them together.
    ''' A reader on another thread can see a new Value with the previous Unit, even though each
    ''' String reference assignment is atomic on its own.
    ''' </summary>
    Public HM_O2_Unit As String

    ''' <summary>
    ''' These are separate strings from the HM_O2_Value pair. Writing one pair leaves the other
    ''' unchanged.
    ''' </summary>
    Public HM_O2_Bezug_Value As String
    Public HM_O2_Bezug_Unit As String

    Public HM_CO_Value As String
    Public HM_CO_Unit As String
    ''' <summary>
    ''' Each gas with a _berechnet pair keeps two separate Value/Unit pairs. Updating one pair does
    ''' not update the other.
    ''' </summary>
    Public HM_CO_berechnet_Value As String
    Public HM_CO_berechnet_Unit As String

    Public HM_NO_Value As String
    Public HM_NO_Unit As String
    Public HM_NO_berechnet_Value As String
    Public HM_NO_berechnet_Unit As String
    Public HM_NO2_Value As String
    Public HM_NO2_Unit As String
    Public HM_NO2_berechnet_Value As String
    Public HM_NO2_berechnet_Unit As String
    ''' <summary>
    ''' Of the NOX fields, only a _berechnet pair is declared here; no plain HM_NOX_Value/Unit pair
    ''' exists.
    ''' </summary>
    Public HM_NOX_berechnet_Value As String
    Public HM_NOX_berechnet_Unit As String

    ''' <summary>
    ''' An empty string and Nothing are different values for these fields. String.IsNullOrEmpty
    ''' treats both as missing, while a Length check throws on Nothing.
    ''' </summary>
    Public HM_SO2_Value As String
    Public HM_SO2_Unit As String
    Public HM_SO2_berechnet_Value As String
    Public HM_SO2_berechnet_Unit As String

    Public HM_H2_Value As String
    Public HM_H2_Unit As String
    Public HM_H2_berechnet_Value As String
    Public HM_H2_berechnet_Unit As String

    ''' <summary>
    ''' Same Value/Unit and _berechnet layout as the gas fields above, with the same Nothing start
    ''' state.
    ''' </summary>
    Public HM_SEN6_Value As String
    Public HM_SEN6_Unit As String
    Public HM_SEN6_berechnet_Value As String
    Public HM_SEN6_berechnet_Unit As String

    ''' <summary>
    ''' Declared Shared, unlike every other HM_ field. There is one copy for all MainFrm instances,
    ''' and it can be reached as MainFrm.HM_CXHY_Value without a form reference. A write through any
    ''' instance is therefore seen by every other instance.
    ''' </summary>
    Public Shared HM_CXHY_Value As String
    ''' <summary>
    ''' Also Shared, so this is the only pair that outlives any form instance. Both fields keep
    ''' their content after a form is closed and disposed, until the application ends or they are
    ''' overwritten.
    ''' </summary>
    Public Shared HM_CXHY_Unit As String

    ''' <summary>
    ''' Back to per-instance storage. Each MainFrm has its own copy of this pair and of every HM_
    ''' pair below.
    ''' </summary>
    Public HM_TGAS_Value As String
    Public HM_TGAS_Unit As String

    Public HM_TLUFT_Value As String
    Public HM_TLUFT_Unit As String

    Public HM_TKESSEL_Value As String
    Public HM_TKESSEL_Unit As String

    ''' <summary>
    ''' Double.Parse with its default styles accepts group separators. Under en-US, "1,013" becomes
    ''' 1013, while under de-DE the same text becomes 1.013.
    ''' </summary>
    Public HM_LUFTDRUCK_Value As String
    Public HM_LUFTDRUCK_Unit As String

    ''' <summary>
    ''' Parsing with CultureInfo.InvariantCulture always reads "4.5" as 4.5, whatever the current
    ''' culture, but it then misreads text written with a decimal comma.
    ''' </summary>
    Public HM_CO2_Value As String
    Public HM_CO2_Unit As String

    ''' <summary>
    ''' Double.TryParse returns False and yields 0 for Nothing or unparsable text, instead of
    ''' throwing as Double.Parse does.
    ''' </summary>
    Public HM_LAMBDA_Value As String
    Public HM_LAMBDA_Unit As String

    Public HM_VERLUSTE_Value As String
    Public HM_VERLUSTE_Unit As String

    Public HM_ETA_Value As String
    Public HM_ETA_Unit As String

    Public HM_TAUPUNKT_Value As String
    Public HM_TAUPUNKT_Unit As String

    ''' <summary>
    ''' A Unit string is not checked against its Value. Any conversion between units has to read the
    ''' Unit text and branch on it.
    ''' </summary>
    Public HM_ZUG_Value As String
    Public HM_ZUG_Unit As String

    ''' <summary>
    ''' A Public field, not a property, so writes cannot be intercepted or validated. Any code with
    ''' a form reference can assign it directly.
    ''' </summary>
    Public HM_VGAS_Value As String
    Public HM_VGAS_Unit As String

    ''' <summary>
    ''' Like every HM_ string field, it starts as Nothing, not as an empty string.
    ''' </summary>
    Public HM_ANALOG1_Value As String
    Public HM_ANALOG1_Unit As String

    Public HM_ANALOG2_Value As String
    Public HM_ANALOG2_Unit As String

    ''' <summary>
    ''' These single values have no unit partner. Like the pairs above, they are Nothing until first
    ''' assigned.
    ''' </summary>
    Public HM_BEZUGSEINHEIT_VALUE As String
    ''' <summary>
    ''' Held as String, so leading zeros and letters survive exactly as written. Converting to a
    ''' number would drop the zeros.
    ''' </summary>
    Public HM_SERIENNNUMMER_VALUE As String

    ''' <summary>
    ''' Comparing it to text with = treats Nothing and "" as equal in Visual Basic. String.Equals
    ''' does not.
    ''' </summary>
    Public HM_NORMIERT_VALUE As String

    ''' <summary>
    ''' Used as an Integer, Integer.Parse throws ArgumentNullException on Nothing and
    ''' FormatException on non-numeric text. Integer.TryParse instead returns False and sets the
    ''' result to 0.
    ''' </summary>
    Public HM_EINHEIT1_INDEX_VALUE As String

#Region "Drucken"
    ''' <summary>
    ''' Private with no initializer, so it is Nothing until assigned. The surrounding #Region only
    ''' groups lines in the editor and has no effect on scope or lifetime.
    ''' </summary>
    Private MyDataGridViewPrinter As DataGridViewPrinter
#End Region

End Class
