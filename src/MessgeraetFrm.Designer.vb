<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessgeraetFrm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblMessgeraet As System.Windows.Forms.Label
    Friend WithEvents cmbMessgeraet As System.Windows.Forms.ComboBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaudrate As System.Windows.Forms.Label
    Friend WithEvents cmbBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessgeraet = New System.Windows.Forms.Label()
        Me.cmbMessgeraet = New System.Windows.Forms.ComboBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.lblBaudrate = New System.Windows.Forms.Label()
        Me.cmbBaudrate = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMessgeraet
        '
        Me.lblMessgeraet.Location = New System.Drawing.Point(12, 15)
        Me.lblMessgeraet.Name = "lblMessgeraet"
        Me.lblMessgeraet.Size = New System.Drawing.Size(100, 21)
        Me.lblMessgeraet.Text = My.Resources.Messgeraet
        '
        'cmbMessgeraet
        '
        Me.cmbMessgeraet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMessgeraet.Items.AddRange(New Object() {"J2KN", My.Resources.DEMO})
        Me.cmbMessgeraet.Location = New System.Drawing.Point(118, 12)
        Me.cmbMessgeraet.Name = "cmbMessgeraet"
        Me.cmbMessgeraet.Size = New System.Drawing.Size(180, 21)
        Me.cmbMessgeraet.TabIndex = 0
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(12, 42)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(100, 21)
        Me.lblPort.Text = My.Resources.Schnittstelle
        '
        'cmbPort
        '
        Me.cmbPort.Location = New System.Drawing.Point(118, 39)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(180, 21)
        Me.cmbPort.TabIndex = 1
        '
        'lblBaudrate
        '
        Me.lblBaudrate.Location = New System.Drawing.Point(12, 69)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.Size = New System.Drawing.Size(100, 21)
        Me.lblBaudrate.Text = My.Resources.Baudrate
        '
        'cmbBaudrate
        '
        Me.cmbBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudrate.Items.AddRange(New Object() {"115200", "38400", "19200", "14400", "9600", "4800", "2400", "1200"})
        Me.cmbBaudrate.Location = New System.Drawing.Point(118, 66)
        Me.cmbBaudrate.Name = "cmbBaudrate"
        Me.cmbBaudrate.Size = New System.Drawing.Size(180, 21)
        Me.cmbBaudrate.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(142, 100)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(223, 100)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 4
        Me.Cancel_Button.Text = My.Resources.Cancel
        '
        'MessgeraetFrm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(310, 135)
        Me.Controls.Add(Me.lblMessgeraet)
        Me.Controls.Add(Me.cmbMessgeraet)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.cmbPort)
        Me.Controls.Add(Me.lblBaudrate)
        Me.Controls.Add(Me.cmbBaudrate)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MessgeraetFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = My.Resources.Messgeraet
        Me.ResumeLayout(False)
    End Sub
End Class
