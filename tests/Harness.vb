Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs test bodies on one long-lived UI thread (the forms' default instances live there), starts
''' the stand-in headend and answers the program's message and input boxes.
''' </summary>
Public Module Harness
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private Server As Headend.HeadendServer
    ''' <summary>Texts of the message boxes the program showed, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the program's InputBox calls, taken in order.</summary>
    Public ReadOnly Answers As New Queue(Of String)
    ''' <summary>How the program's message boxes are closed, taken in order (Yes when none is left).</summary>
    Public ReadOnly Replies As New Queue(Of DialogResult)
    ''' <summary>What a test does with the program's own modal dialogs (each dialog is handed in once per opening).</summary>
    Public OnModal As Action(Of Form)
    Private ReadOnly Handled As New HashSet(Of Form)

    Public ReadOnly Property Main As hauptform
        Get
            Return DH8TwinProgrammer.My.MyProject.Forms.hauptform
        End Get
    End Property

    Public ReadOnly Property Stand As Headend.HeadendServer
        Get
            Return Server
        End Get
    End Property

    ''' <summary>Runs Body on the UI thread with a fresh stand-in and main window; rethrows its failure.</summary>
    Public Sub Run(ByVal Body As Action, Optional ByVal Connect As Boolean = True)
        If UiThread Is Nothing Then
            UiThread = New Thread(AddressOf Loop_) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Prepare(Connect)
                         Body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         Cleanup()
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(4)) Then Throw New TimeoutException("test body did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Loop_()
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf AnswerDialogs
        t.Start()
        For Each a In Work.GetConsumingEnumerable
            a()
        Next
    End Sub

    Private Sub Prepare(ByVal Connect As Boolean)
        Dim temp = Path.Combine(Path.GetTempPath, "dh8tests")
        If Directory.Exists(temp) Then Directory.Delete(temp, True)
        Directory.CreateDirectory(temp)
        Environment.SetEnvironmentVariable("Temp", temp)
        Messages.Clear()
        Answers.Clear()
        Replies.Clear()
        OnModal = Nothing
        Handled.Clear()
        For Each k In {"RemoteIP", "SearchIP", "ServerIPName"}
            My.Computer.Registry.SetValue(hauptform.RegKey, k, "127.0.0.1")
        Next
        My.Computer.Registry.SetValue(hauptform.RegKey, "Protocol", "False")
        Server = Headend.HeadendServer.Start(Path.GetDirectoryName(GetType(Headend.HeadendServer).Assembly.Location))
        Main.Show()
        If Connect Then
            Main.GV.ComPort = "127.0.0.1"
            Main.GV.RemotePort = 11221
            Main.ReadHeadend()
        End If
    End Sub

    Private Sub Cleanup()
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Dim forms = DH8TwinProgrammer.My.MyProject.Forms
        For Each p In forms.GetType.GetProperties.Where(Function(x) GetType(Form).IsAssignableFrom(x.PropertyType))
            p.SetValue(forms, Nothing)
        Next
        If Server IsNot Nothing Then Server.Stop()
        Server = Nothing
    End Sub

    ''' <summary>Closes each message box (keeping its text) and answers each input box.</summary>
    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        Handled.RemoveWhere(Function(f) Not f.Visible)
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal Or Not f.Visible Then Continue For       ' a dialog closed by Hide stays Modal
            Dim n = f.GetType.Name
            If n.Contains("MessageBox") Then
                Dim fld = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(fld IsNot Nothing, CStr(fld.GetValue(f)), f.Text))
                f.DialogResult = If(Replies.Count > 0, Replies.Dequeue, DialogResult.Yes)
                f.Close()
            ElseIf n.Contains("InputBox") Or n.Contains("VBInput") Or f.GetType Is GetType(Form) Then
                Dim box = f.Controls.OfType(Of TextBox).FirstOrDefault
                If box IsNot Nothing And Answers.Count > 0 Then box.Text = Answers.Dequeue
                f.DialogResult = DialogResult.OK
            ElseIf OnModal IsNot Nothing AndAlso Handled.Add(f) Then
                ' Forgotten as soon as it closes, so a dialog the program reopens before the next tick is handed in again.
                AddHandler f.VisibleChanged, Sub(s, ev) If Not CType(s, Form).Visible Then Handled.Remove(CType(s, Form))
                OnModal(f)
            End If
        Next
    End Sub

    ''' <summary>Calls a form's private method, e.g. an event handler.</summary>
    Public Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Dim m = Target.GetType.GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        Try
            Return m.Invoke(Target, Args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Clicks Opener and runs Body on the first dialog of type T it opens, from that dialog's own message
    ''' loop, so the message and input boxes Body raises are answered; Nested gets every other dialog.
    ''' Closes the dialog afterwards and rethrows a failed check.
    ''' </summary>
    Public Sub Drive(Of T As Form)(ByVal Opener As Button, ByVal Body As Action(Of T), Optional ByVal Nested As Action(Of Form) = Nothing)
        Dim failure As Exception = Nothing
        Dim dialog As T = Nothing
        OnModal = Sub(f)
                      If dialog IsNot Nothing OrElse Not TypeOf f Is T Then
                          If Nested IsNot Nothing Then Nested(f)
                          Exit Sub
                      End If
                      dialog = CType(f, T)
                      f.BeginInvoke(New Action(Sub()
                                                   Try
                                                       Body(dialog)
                                                   Catch ex As Exception
                                                       failure = ex
                                                   End Try
                                                   If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                               End Sub))
                  End Sub
        Opener.PerformClick()
        Assert.NotNull(dialog)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>How many commands headend 1 of the stand-in has received so far, for SentSince.</summary>
    Public Function Mark() As Integer
        SyncLock Head.SyncRoot
            Return Head.Received.Count
        End SyncLock
    End Function

    ''' <summary>The commands headend 1 received since Mark (a count).</summary>
    Public Function SentSince(ByVal Mark As Integer) As List(Of String)
        SyncLock Head.SyncRoot
            Return Head.Received.Skip(Mark).ToList
        End SyncLock
    End Function

    ''' <summary>Headend n of the stand-in, the first by default.</summary>
    Public Function Head(Optional ByVal n As Integer = 1) As Headend.HeadendState
        Return Server.Headends(n)
    End Function
End Module
