Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does, and answers
''' the message boxes, input boxes and dialogs that they open.
''' </summary>
Public Module Ui
    ''' <summary>The texts of the message boxes answered, oldest first.</summary>
    Public ReadOnly Said As New List(Of String)
    ''' <summary>The answers for the next message boxes; a box with none queued gets Cancel.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>What to do with the next dialogs that are not message boxes.</summary>
    Public ReadOnly OnDialog As New Queue(Of Action(Of Form))

    Private fMarshal As Control
    Private ReadOnly fHandled As New HashSet(Of Form)
    Private fDialogFailure As Exception

    ''' <summary>The program's folder as the program sees it (Application.StartupPath).</summary>
    Public ReadOnly Property ProgramFolder() As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>
    ''' The main window: the program's default instance on the thread that runs the forms (My.Forms
    ''' keeps one for each thread).
    ''' </summary>
    Public ReadOnly Property Main() As Global.CuteSMSManager.CuteSMSManager
        Get
            Return Run(Function() Global.CuteSMSManager.My.MyProject.Forms.CuteSMSManager)
        End Get
    End Property

    Public Sub Run(ByVal action As Action)
        SyncLock Said
            If fMarshal Is Nothing Then StartThread()
        End SyncLock
        Dim failure As Exception = Nothing
        fMarshal.Invoke(New Action(Sub()
                                       Try
                                           action()
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                   End Sub))
        If failure Is Nothing Then failure = Interlocked.Exchange(fDialogFailure, Nothing)
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
    End Sub

    Public Function Run(Of T)(ByVal func As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = func())
        Return result
    End Function

    ''' <summary>Runs the action and gives the texts of the message boxes it opened.</summary>
    Public Function Messages(ByVal action As Action, ByVal ParamArray replies As DialogResult()) As List(Of String)
        Dim first As Integer = Said.Count
        For Each answer As DialogResult In replies
            Answers.Enqueue(answer)
        Next
        Run(action)
        Return Said.GetRange(first, Said.Count - first)
    End Function

    ''' <summary>Raises a protected On... event method, as a click, a hover or a leave does.</summary>
    Public Sub Raise(ByVal target As Control, ByVal eventName As String)
        Run(Sub() GetType(Control).GetMethod("On" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty}))
    End Sub

    ''' <summary>
    ''' Types the text key by key as a keyboard does: the box's KeyPress first, and a key that it
    ''' leaves unhandled goes in at the caret, over the selection.
    ''' </summary>
    Public Sub TypeKeys(ByVal box As ComboBox, ByVal text As String)
        Run(Sub()
                For Each key As Char In text
                    Dim e As New KeyPressEventArgs(key)
                    GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {e})
                    If Not e.Handled Then box.SelectedText = key
                Next
            End Sub)
    End Sub

    ''' <summary>Lets the message loop run for the given time, so that timers tick.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Run(Sub() Application.DoEvents())
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Runs a SQL statement through the program's own connection.</summary>
    Public Sub Sql(ByVal statement As String)
        Run(Sub() Global.CuteSMSManager.Declarations.cnOpen.Execute(statement))
    End Sub

    ''' <summary>The first column of a query's rows, through the program's own connection.</summary>
    Public Function Query(ByVal statement As String) As List(Of Object)
        Return Run(Function()
                       Dim rows As New List(Of Object)
                       Dim rs As New ADODB.Recordset
                       rs.Open(statement, Global.CuteSMSManager.Declarations.cnOpen)
                       Do While Not rs.EOF
                           rows.Add(rs.Fields(0).Value)
                           rs.MoveNext()
                       Loop
                       rs.Close()
                       Return rows
                   End Function)
    End Function

    Private Sub StartThread()
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(Sub()
                                     fMarshal = New Control()
                                     fMarshal.CreateControl()
                                     Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                                     AddHandler timer.Tick, AddressOf AnswerDialogs
                                     timer.Start()
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not form.Visible OrElse fHandled.Contains(form) Then Continue For
            If form.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                fHandled.Add(form)
                Said.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                form.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel)
            ElseIf form.Modal AndAlso OnDialog.Count > 0 AndAlso CBool(GetType(Form).GetField("is_loaded", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)) Then
                ' Not before its Load has ended: a Load that calls DoEvents lets this timer tick.
                fHandled.Add(form)
                ' Run after this tick: a timer does not tick again while its Tick runs, and the
                ' dialog's steps may open message boxes that it has to answer.
                Dim steps As Action(Of Form) = OnDialog.Dequeue()
                fMarshal.BeginInvoke(New Action(Sub()
                                                    Try
                                                        steps(form)
                                                    Catch ex As Exception
                                                        fDialogFailure = ex
                                                        form.Close()
                                                    End Try
                                                End Sub))
            End If
        Next
    End Sub
End Module
