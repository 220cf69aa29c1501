Imports System.Reflection

''' <summary>
''' Drives the real forms in the tests: answers the modal dialogs that the program opens (each is
''' logged as "caption|text"), pumps events, and calls the forms' private handlers as the keys do.
''' </summary>
Public Module Ui

    Public ReadOnly Log As New List(Of String)
    ''' <summary>Handlers for the next modal dialogs, in order; each returns True once it has answered.</summary>
    Public ReadOnly Answers As New Queue(Of Func(Of Form, Boolean))
    Private WithEvents mTimer As New Timer With {.Interval = 50}
    ' The dialogs whose handler is running; a handler may open further dialogs, answered in turn.
    Private ReadOnly mHandling As New HashSet(Of Form)
    Private ReadOnly mRunning As New HashSet(Of Func(Of Form, Boolean))
    Private mFailure As Exception

    Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
        ' Only the topmost modal dialog is answered: one that opened another waits for it.
        Dim top = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If top Is Nothing OrElse Not mHandling.Add(top) Then Return
        ' Answered from a posted message, not inside the tick: Mono fires no tick while one runs,
        ' and a handler may open further dialogs that need answers.
        top.BeginInvoke(New Action(Sub()
                                       Try
                                           Answer(top)
                                       Finally
                                           mHandling.Remove(top)
                                       End Try
                                   End Sub))
    End Sub

    Private Sub Answer(f As Form)
        ' The program drops its dialogs without Dispose; under Mono the finalizer of such a form
        ' lays out its owner on the finalizer thread and fails there, so they are not finalized.
        GC.SuppressFinalize(f)
        Dim text = TryCast(GetField(f, "msgbox_text"), String)
        Log.Add(f.Text & "|" & If(text, f.GetType.Name))
        ' The first queued handler that is not already running (a handler may drive its dialog into
        ' further dialogs) gets the dialog; once it answers, it leaves the queue.
        Dim h = Answers.FirstOrDefault(Function(x) Not mRunning.Contains(x))
        Dim blnDone As Boolean = False
        If h IsNot Nothing Then
            mRunning.Add(h)
            Try
                blnDone = h(f)
            Catch ex As Exception
                ' A failed assertion in a handler closes its dialog and fails the test at the next Pump.
                mFailure = If(mFailure, ex)
                f.DialogResult = DialogResult.Cancel
                blnDone = True
            Finally
                mRunning.Remove(h)
            End Try
        End If
        If blnDone Then
            Dim rest = Answers.Where(Function(x) x IsNot h).ToList()
            Answers.Clear()
            rest.ForEach(AddressOf Answers.Enqueue)
        ElseIf f.Modal AndAlso f.Visible Then
            ' A message box takes Yes or OK; any other dialog is cancelled.
            If text Is Nothing Then
                f.DialogResult = DialogResult.Cancel
            ElseIf CType(GetField(f, "msgbox_buttons"), MessageBoxButtons) = MessageBoxButtons.YesNo Then
                f.DialogResult = DialogResult.Yes
            Else
                f.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Public Sub StartAnswering()
        mTimer.Start()
    End Sub

    ''' <summary>Lets the message loop run for a while.</summary>
    Public Sub Pump(Optional ms As Integer = 100)
        Dim t = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < t
        If mFailure IsNot Nothing Then
            Dim ex = mFailure
            mFailure = Nothing
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex).Throw()
        End If
    End Sub

    Private Function Find(t As Type, name As String, args As Object()) As MethodInfo
        Do While t IsNot Nothing
            For Each m In t.GetMethods(BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If m.Name = name AndAlso m.GetParameters.Length = args.Length Then Return m
            Next
            t = t.BaseType
        Loop
        Throw New MissingMethodException(name)
    End Function

    ''' <summary>Calls a (private) method of the form as the event that runs it would.</summary>
    Public Function [Call](target As Object, name As String, ParamArray args As Object()) As Object
        Try
            Return Find(target.GetType, name, args).Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function GetField(target As Object, name As String) As Object
        Dim t = target.GetType
        Do While t IsNot Nothing
            Dim fi = t.GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            If fi IsNot Nothing Then Return fi.GetValue(target)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    ''' <summary>Presses a key on the form (KeyPreview): F1..F24 go through the function-key panel.</summary>
    Public Sub Press(frm As Form, key As Keys)
        [Call](frm, frm.GetType.GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic).First(Function(m) m.Name.EndsWith("_KeyDown") AndAlso m.Name.StartsWith("frm", StringComparison.OrdinalIgnoreCase)).Name, frm, New KeyEventArgs(key))
        Pump(50)
    End Sub

    ' A key pressed on a control as the keyboard sends it (WM_KEYDOWN through target's PreProcessMessage).
    Public Sub SendKey(target As Control, focused As Control, key As Keys)
        target.PreProcessMessage(Message.Create(focused.Handle, &H100, New IntPtr(key), IntPtr.Zero))
    End Sub

    ''' <summary>Runs a SQL query against the program's database and returns the first value.</summary>
    Public Function Scalar(sql As String, ParamArray binds As Object()) As Object
        Using cmd As New Oracle.DataAccess.Client.OracleCommand(sql, H0501MH.modH0501MH.gobjCommDB.mcnnMate)
            For i = 0 To binds.Length - 1
                cmd.Parameters.Add("P" & i, binds(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Starts the printer (tools/printer.sh) if needed and returns the folder where its PDFs land.</summary>
    Public Function RunPrinter() As String
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(root, "tools", "printer.sh"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Return Exec("bash", IO.Path.Combine(root, "tools", "printer.sh")).Trim().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Last()
    End Function

    Public Function PdfText(file As String) As String
        Return Exec("pdftotext", "-layout """ & file & """ -")
    End Function

    Private Function Exec(exe As String, args As String) As String
        Using prc As Process = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim out As String = prc.StandardOutput.ReadToEnd()
            prc.WaitForExit()
            Return out
        End Using
    End Function

    Public Function Num(sql As String, ParamArray binds As Object()) As Decimal
        Return CDec(Scalar(sql, binds))
    End Function

End Module
