''' <summary>
''' Progress window of the device search and the imports. ButtonClicked tells the caller that
''' Button (Cancel) was pressed; the caller polls it.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class FortschrittFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by Button_Click and never reset here, so a caller reusing the form has to clear it
    ''' before a new run.
    ''' </summary>
    Public ButtonClicked As Boolean = False

    Private Sub Button_Click(sender As Object, e As EventArgs) Handles Button.Click
        ButtonClicked = True
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Label = New System.Windows.Forms.Label()
        Me.Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(12, 12)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(410, 23)
        Me.ProgressBar.TabIndex = 0
        '
        'Label
        '
        Me.Label.Location = New System.Drawing.Point(12, 44)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(410, 40)
        Me.Label.TabIndex = 1
        '
        'Button
        '
        Me.Button.Location = New System.Drawing.Point(347, 90)
        Me.Button.Name = "Button"
        Me.Button.Size = New System.Drawing.Size(75, 23)
        Me.Button.TabIndex = 2
        Me.Button.Text = My.Resources.Cancel
        Me.Button.Visible = False
        '
        'FortschrittFrm
        '
        Me.ClientSize = New System.Drawing.Size(434, 122)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FortschrittFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = My.Resources.Progress
        Me.ResumeLayout(False)
    End Sub
End Class
