''' <summary>
''' The Eigene Daten dialog: the company data that the reports print (My.Settings My*) and the technician.
''' </summary>
Public Class EigeneDatenFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings names in row order. Index i ties label i of OwnDataLabels, TextBoxen(i) and
    ''' My.Settings.Item(Felder(i)) together, so the resource needs at least this many "|"-separated
    ''' parts.
    ''' </summary>
    Private ReadOnly Felder() As String = {"MyCompany", "MyStreet", "MyTown", "MyPhone", "MyFax", "MyMobile", "MyEmail", "MyHomepage", "MyLogoPath", "MyTechniker"}
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    ''' <summary>
    ''' Bound 9 gives ten slots, one for each Felder entry.
    ''' </summary>
    Friend TextBoxen(9) As System.Windows.Forms.TextBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim Beschriftungen() As String = My.Resources.OwnDataLabels.Split("|"c)
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.AutoSize = True
        Me.TableLayoutPanel.ColumnCount = 2
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        For i = 0 To Felder.Length - 1
            Me.TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = Beschriftungen(i), .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left}, 0, i)
            Me.TextBoxen(i) = New System.Windows.Forms.TextBox With {.Name = Felder(i) & "TextBox", .Size = New System.Drawing.Size(260, 20), .Text = CStr(My.Settings.Item(Felder(i)))}
            Me.TableLayoutPanel.Controls.Add(Me.TextBoxen(i), 1, i)
        Next
        Me.TableLayoutPanel.Controls.Add(Me.OK_Button, 0, Felder.Length)
        Me.TableLayoutPanel.Controls.Add(Me.Cancel_Button, 1, Felder.Length)
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Text = My.Resources.Cancel
        '
        'EigeneDatenFrm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EigeneDatenFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = My.Resources.OwnData
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Only writes the values into My.Settings; nothing here calls Save.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        For i = 0 To Felder.Length - 1
            My.Settings.Item(Felder(i)) = TextBoxen(i).Text
        Next
        GlobalModule.Techniker = My.Settings.MyTechniker
    End Sub
End Class
