''' <summary>
''' Runs the program's default frmMain on one STA thread, as the program itself does, and answers
''' each message box and dialog that a click opens: message boxes as Answers gives for their text (OK
''' or Yes when it gives nothing), other dialogs with the next of Steps (Cancel when none is queued).
''' </summary>
Public Module Ui
    Private invoker As Control
    Private ReadOnly seen As New HashSet(Of Form)
    ''' <summary>Each message box and unexpected dialog seen, as "caption: text".</summary>
    Public ReadOnly Boxes As New List(Of String)
    Public ReadOnly Answers As New Dictionary(Of String, DialogResult)
    Public ReadOnly Steps As New Queue(Of Action(Of Form))

    Public ReadOnly Property Main() As frmMain
        Get
            Return My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Writes Initial.xml beside the program and shows a new default frmMain that loads it.
    ''' </summary>
    Public Sub Start(ByVal mode As String, Optional ByVal commPort As String = "")
        If invoker Is Nothing Then
            Dim ready As New Threading.ManualResetEvent(False)
            Dim thread As New Threading.Thread(
                Sub()
                    invoker = New Control()
                    invoker.CreateControl()
                    Dim timer As New Timer With {.Interval = 100}
                    AddHandler timer.Tick, AddressOf Answer
                    timer.Start()
                    ready.Set()
                    Application.Run()
                End Sub)
            thread.SetApartmentState(Threading.ApartmentState.STA)
            thread.IsBackground = True
            thread.Start()
            ready.WaitOne()
            ' Ends the thread's loop before the runner exits, so that the runner's exit code stands.
            AddHandler AppDomain.CurrentDomain.ProcessExit,
                Sub()
                    invoker.Invoke(New MethodInvoker(AddressOf Application.ExitThread))
                    thread.Join()
                End Sub
        End If
        Boxes.Clear()
        Answers.Clear()
        Steps.Clear()
        Run(Sub()
                My.MyProject.Forms.frmMain = Nothing
                Dim file As String = IO.Path.Combine(frmMain.GetAppPath(), "Initial.xml")
                Dim xml As String = IO.File.ReadAllText(file)
                xml = Text.RegularExpressions.Regex.Replace(xml, "<RunningMode>.*</RunningMode>", "<RunningMode>" & mode & "</RunningMode>")
                xml = Text.RegularExpressions.Regex.Replace(xml, "<CommPort>.*</CommPort>", "<CommPort>" & commPort & "</CommPort>")
                IO.File.WriteAllText(file, xml)
                Main.Show()
            End Sub)
    End Sub

    ''' <summary>Runs the action on the program's thread and waits for it, modal loops included.</summary>
    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        invoker.Invoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then Throw New Exception("On the program's thread: " & failure.Message, failure)
    End Sub

    Public Function [Get](Of T)(ByVal func As Func(Of T)) As T
        Dim result As T = Nothing
        Run(Sub() result = func())
        Return result
    End Function

    ''' <summary>Connects the module on the port chosen in the toolbar and waits until it is read.</summary>
    Public Sub Connect(ByVal port As String)
        Run(Sub()
                Main.tspCmbComm.Text = port
                Main.tsbUsbCon.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Types the file name into an open or save file dialog and confirms it.</summary>
    Public Sub ChooseFile(ByVal dialog As Form, ByVal file As String)
        dialog.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = file
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        seen.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is frmMain OrElse Not f.Visible OrElse Not seen.Add(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim field = Function(name As String) f.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                Dim message As String = CStr(field("msgbox_text"))
                Boxes.Add(f.Text & ": " & message)
                Dim buttons As MessageBoxButtons = CType(field("msgbox_buttons"), MessageBoxButtons)
                If Answers.ContainsKey(message) Then
                    f.DialogResult = Answers(message)
                ElseIf buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel Then
                    f.DialogResult = DialogResult.Yes
                Else
                    f.DialogResult = DialogResult.OK
                End If
            ElseIf Steps.Count > 0 Then
                Dim stepOn As Action(Of Form) = Steps.Dequeue()
                ' A step that fails is noted and its dialog cancelled, so that the test goes on.
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        stepOn(f)
                                                    Catch ex As Exception
                                                        Boxes.Add(f.Name & ": " & ex.Message)
                                                        f.DialogResult = DialogResult.Cancel
                                                    End Try
                                                End Sub))
            Else
                Boxes.Add(f.Name)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub
End Module
