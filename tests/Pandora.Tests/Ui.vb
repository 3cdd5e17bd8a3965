Imports System.Reflection
Imports System.Threading

' All tests share one UI thread, so none may run beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test on one UI thread, since the forms' default instances belong to the thread
''' that made them, and answers the modal dialogs that a job opens, as a user would.
''' </summary>
Friend Module Ui
    Private host As Control
    Private ReadOnly pending As New Queue(Of Object)
    Private ReadOnly handled As New HashSet(Of Form)
    Private ReadOnly seen As New Dictionary(Of Form, DateTime)
    ''' <summary>The texts of the message boxes shown since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>The program's default form instances (Principal, Imagen, Video2, ...).</summary>
    Public ReadOnly Property Forms As Pandora.My.MyProject.MyForms
        Get
            Return Pandora.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs body on the UI thread and rethrows what it threw.</summary>
    Public Sub Run(body As Action)
        Start()
        Dim failure As Exception = Nothing
        host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              body()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Queues the answers to the next modal dialogs, in order: a path for a file dialog, a
    ''' DialogResult for a message box or form, a Color for a color dialog, or an Action(Of Form).
    ''' A message box with no answer queued gets OK/Yes; a file dialog gets Cancel.
    ''' </summary>
    Public Sub Answer(ParamArray answers As Object())
        For Each a In answers
            pending.Enqueue(a)
        Next
    End Sub

    ''' <summary>Closes every form, drops the default instances and the queued answers.</summary>
    Public Sub Reset()
        pending.Clear()
        Messages.Clear()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f IsNot host.FindForm() Then f.Dispose()
        Next
        For Each p In GetType(Pandora.My.MyProject.MyForms).GetProperties()
            If GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(Forms, Nothing)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a member of the form or control by name, private handlers included.</summary>
    Public Function Invoke(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethods(Flags).First(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length).Invoke(target, args)
    End Function

    ''' <summary>Raises a mouse event of a control as the control itself raises it.</summary>
    Public Sub Mouse(target As Control, name As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        Invoke(target, name, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>Types keys into a control through its KeyPress event; the handler may change them.</summary>
    Public Function Keys(target As Control, text As String) As String
        Dim typed = ""
        For Each c In text
            Dim e As New KeyPressEventArgs(c)
            Invoke(target, "OnKeyPress", e)
            typed &= e.KeyChar
        Next
        Return typed
    End Function

    ''' <summary>Lets the message loop run for the given time.</summary>
    Public Sub Wait(milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Private Sub Start()
        If host IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    Dim f As New Form With {.ShowInTaskbar = False, .Opacity = 0}
                                    Dim h = f.Handle
                                    Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                                    AddHandler timer.Tick, AddressOf Answering
                                    timer.Start()
                                    host = f
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ready.Set()
                                If host IsNot Nothing Then Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        ' Without a display the UI thread cannot start: say so rather than wait for ever.
        If failure IsNot Nothing Then Throw New InvalidOperationException("The UI thread could not start.", failure)
    End Sub

    ''' <summary>
    ''' Answers the newest modal form that has no answer yet, after the tick returns. A form that
    ''' was hidden may be shown again, and is answered again. A file dialog is answered only once
    ''' it has shown for a while: Mono's deadlocks when closed while still making thumbnails.
    ''' </summary>
    Private Sub Answering(sender As Object, e As EventArgs)
        Dim modal = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f))
        If modal Is Nothing Then Return
        If Not seen.ContainsKey(modal) Then seen(modal) = DateTime.Now
        If TypeOf modal.GetType().GetField("owner", Flags)?.GetValue(modal) Is FileDialog AndAlso DateTime.Now < seen(modal).AddMilliseconds(700) Then Return
        seen.Remove(modal)
        If handled.Add(modal) Then AddHandler modal.VisibleChanged, Sub() If Not modal.Visible Then handled.Remove(modal)
        Dim answer As Object = If(pending.Count > 0, pending.Dequeue(), Nothing)
        host.BeginInvoke(New MethodInvoker(Sub() Respond(modal, answer)))
    End Sub

    Private Sub Respond(f As Form, answer As Object)
        Dim owner = f.GetType().GetField("owner", Flags)?.GetValue(f)
        If TypeOf owner Is FileDialog Then
            If TypeOf answer Is String Then
                CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(owner), ComboBox).Text = answer
                CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(owner), Button).PerformClick()
            Else
                f.DialogResult = DialogResult.Cancel
            End If
        ElseIf TypeOf owner Is ColorDialog Then
            CType(GetType(ColorDialog).GetField("selectedColorPanel", Flags).GetValue(owner), Panel).BackColor = answer
            CType(GetType(ColorDialog).GetField("okButton", Flags).GetValue(owner), Button).PerformClick()
        ElseIf TypeOf answer Is Action(Of Form) Then
            CType(answer, Action(Of Form))(f)
        ElseIf f.GetType().Name = "MessageBoxForm" Then
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
            f.DialogResult = If(answer Is Nothing, DialogResult.Yes, CType(answer, DialogResult))
        ElseIf answer IsNot Nothing Then
            f.DialogResult = CType(answer, DialogResult)
        End If
    End Sub
End Module

''' <summary>Tests that write files: each test gets a new folder, deleted after it.</summary>
Public MustInherit Class WithFolder
    Implements IDisposable

    Protected ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "pandora-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub
End Class
