Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test harness: starts DAS51 once through its own entry point on a UI thread of its own and lets the tests
''' act on it as a user would, answering the dialogs that the program opens.
''' </summary>
Friend Module App

    Private UiThread As Thread
    Private Shown As New ManualResetEvent(False)
    Private Ended As New ManualResetEvent(False)
    Private Again As New AutoResetEvent(False)
    Private StartError As Exception

    ''' <summary>The running program's main form (the default instance); starts the program when none runs.</summary>
    Function Main() As DAS51.MainFrm
        SyncLock Shown
            If UiThread Is Nothing OrElse Form() Is Nothing Then
                Shown.Reset()
                StartError = Nothing
                If UiThread Is Nothing Then
                    UiThread = New Thread(AddressOf RunProgram)
                    UiThread.SetApartmentState(ApartmentState.STA)
                    UiThread.IsBackground = True
                    UiThread.Start()
                Else
                    ' A program that a test closed is started again on the same UI thread, which Mono's
                    ' BackgroundWorker keeps posting its completions to.
                    Ended.WaitOne(TimeSpan.FromSeconds(30))
                    Again.Set()
                End If
                If Not Shown.WaitOne(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("DAS51 did not show its main window")
                If StartError IsNot Nothing Then Throw New Exception("DAS51 failed to start", StartError)
            End If
        End SyncLock
        Return Form()
    End Function

    Private Sub RunProgram()
        Do
            Ended.Reset()
            AddHandler Application.Idle, AddressOf OnIdle
            Try
                GetType(DAS51.MainFrm).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
            Catch ex As Exception
                StartError = If(ex.InnerException, ex)
                Shown.Set()
            End Try
            Ended.Set()
            Again.WaitOne()
        Loop
    End Sub

    Private Sub OnIdle(sender As Object, e As EventArgs)
        Dim f = Form()
        If f IsNot Nothing AndAlso f.Visible Then
            RemoveHandler Application.Idle, AddressOf OnIdle
            Shown.Set()
        End If
    End Sub

    Private Function Form() As DAS51.MainFrm
        Return Application.OpenForms.OfType(Of DAS51.MainFrm)().FirstOrDefault()
    End Function

    ''' <summary>Runs code on the program's UI thread.</summary>
    Sub UI(action As Action)
        Main().Invoke(action)
    End Sub

    Function UI(Of T)(f As Func(Of T)) As T
        Return DirectCast(Main().Invoke(f), T)
    End Function

    ''' <summary>Polls the condition on the UI thread until it holds.</summary>
    Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 20)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until UI(condition)
            If DateTime.Now > deadline Then Throw New TimeoutException("condition not met within " & seconds & " s")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Runs the action on the UI thread and answers each modal dialog that opens meanwhile with the next answer:
    ''' "Yes", "No", "OK", "Cancel", "Abort", "Retry", "Ignore" press that button; "close" closes any form; for an
    ''' input box the text to enter; for a file or folder dialog the path; an Action(Of Form) acts on the dialog itself.
    ''' Returns the texts that the dialogs showed (of a file dialog, its filter).
    ''' </summary>
    Function Answering(action As Action, ParamArray answers As Object()) As List(Of String)
        Dim texts As New List(Of String)
        Dim frm = Main()
        Dim done = UI(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList())
        Dim ar = frm.BeginInvoke(action)
        Dim i = 0
        Dim deadline = DateTime.Now.AddSeconds(30)
        Do Until ar.IsCompleted
            Dim dlg = UI(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(
                Function(f) f.Modal AndAlso f.Visible AndAlso Not done.Contains(f)))
            If dlg IsNot Nothing Then
                Dim text = UI(Function() DialogText(dlg))
                texts.Add(text)
                If i >= answers.Length Then
                    UI(Sub() dlg.DialogResult = DialogResult.Cancel)
                    Throw New InvalidOperationException("unexpected dialog: " & dlg.Text & ": " & text)
                End If
                Dim reply = answers(i)
                i += 1
                done.Add(dlg)
                UI(Sub() Answer(dlg, reply))
                deadline = DateTime.Now.AddSeconds(30)
            ElseIf DateTime.Now > deadline Then
                Throw New TimeoutException("the action neither ended nor opened a dialog; answered " & i & " of " & answers.Length)
            End If
            Thread.Sleep(50)
        Loop
        frm.EndInvoke(ar)
        If i < answers.Length Then Throw New InvalidOperationException("only " & i & " of " & answers.Length & " dialogs opened: " & String.Join(" | ", texts))
        Return texts
    End Function

    Private Function Owner(dlg As Form) As CommonDialog
        Dim t = dlg.GetType()
        Do While t IsNot Nothing
            For Each fi In t.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                If Not fi.FieldType.IsValueType AndAlso TypeOf fi.GetValue(dlg) Is CommonDialog Then Return DirectCast(fi.GetValue(dlg), CommonDialog)
            Next
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    Private Function DialogText(dlg As Form) As String
        Dim cd = Owner(dlg)
        If TypeOf cd Is FileDialog Then Return DirectCast(cd, FileDialog).Filter
        If cd IsNot Nothing Then Return dlg.Text
        Dim f = dlg.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If f IsNot Nothing Then Return CStr(f.GetValue(dlg))
        Dim lbl = All(dlg).OfType(Of Label)().FirstOrDefault()
        Return If(lbl IsNot Nothing, lbl.Text, dlg.Text)
    End Function

    ''' <summary>The control and all the controls inside it.</summary>
    Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    Private Sub Answer(dlg As Form, answer As Object)
        If TypeOf answer Is Action(Of Form) Then
            DirectCast(answer, Action(Of Form)).Invoke(dlg)
            Return
        End If
        Dim s = CStr(answer)
        If s = "close" Then
            dlg.Close()
        ElseIf s <> "None" AndAlso [Enum].IsDefined(GetType(DialogResult), s) Then
            dlg.DialogResult = CType([Enum].Parse(GetType(DialogResult), s), DialogResult)
        Else
            Dim cd = Owner(dlg)
            If TypeOf cd Is FileDialog Then
                ' Typed into the dialog's file name box and accepted with its Open or Save button, as a user does.
                All(dlg).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = s
                All(dlg).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                Return
            ElseIf TypeOf cd Is FolderBrowserDialog Then
                DirectCast(cd, FolderBrowserDialog).SelectedPath = s
            Else
                All(dlg).OfType(Of TextBox)().First().Text = s
                Dim ok = All(dlg).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "OK")
                If ok IsNot Nothing Then
                    ok.PerformClick()
                    Return
                End If
            End If
            dlg.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>Shows the tab pages that hold the control, as a user does before using it (Mono's PerformClick
    ''' does nothing on a hidden tab).</summary>
    Sub Zeige(c As Control)
        Do While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
    End Sub

    ''' <summary>Clicks the button with its tab pages shown, on the UI thread.</summary>
    Sub Klick(b As Button)
        UI(Sub()
               Zeige(b)
               b.PerformClick()
           End Sub)
    End Sub

    ''' <summary>Starts the analyzer stand-in (stubs/J2KNAnalyzer) on the readings file and waits until it listens.</summary>
    Function Analyzer(readings As String, Optional port As Integer = 4000) As Process
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "J2KNAnalyzer.exe") & """ """ & readings & """ " & port) With {.UseShellExecute = False})
        WaitFor(Function()
                    Try
                        Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                        End Using
                        Return True
                    Catch ex As Net.Sockets.SocketException
                        Return False
                    End Try
                End Function)
        Return p
    End Function

    ''' <summary>Connects to the analyzer at 127.0.0.1 over TCP on the Online tab, as a user does.</summary>
    Sub Verbinde()
        Dim f = Main()
        UI(Sub()
               f.chkNetworkConnection.Checked = True
               f.txtIpAddress.Text = "127.0.0.1"
           End Sub)
        Klick(f.btnVerbinden)
    End Sub

    ''' <summary>Disconnects on the Online tab, answering the message Disconnected that ends it.</summary>
    Sub Trenne()
        Dim f = Main()
        Answering(Sub()
                      Klick(f.btnVerbinden)
                      Dim deadline = Date.Now.AddSeconds(20)
                      Do Until f.ToolStripStatusLabel1.Text = DAS51.My.Resources.Disconnected OrElse Date.Now > deadline
                          Application.DoEvents()
                      Loop
                  End Sub, "OK")
    End Sub

    ''' <summary>A new empty folder of the test's own.</summary>
    Function NeuerOrdner() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>Adds a row to the table, with the values given as column name and value pairs.</summary>
    Function Zeile(t As DataTable, ParamArray werte As Object()) As DataRow
        Dim r = t.NewRow()
        For i = 0 To werte.Length - 1 Step 2
            r(CStr(werte(i))) = werte(i + 1)
        Next
        t.Rows.Add(r)
        Return r
    End Function

End Module
