Imports System.Reflection
Imports System.Threading
Imports my_house
Imports my_house.My

''' <summary>
''' Test helpers: the program started once on its own thread as `mono myhouse.exe` starts it (its
''' default instances live per thread, so every form is used there), message boxes answered and
''' recorded, the stand-in web host.
''' </summary>
Public Module Ui
    Private host As Form
    ''' <summary>Texts of the message boxes and dialogs closed since the last Clear.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>How the next message boxes are answered (Yes, No or OK).</summary>
    Public Answer As DialogResult = DialogResult.OK
    Public Const WebPort = 8766
    Private web As Process, started As Boolean, watch As Threading.Timer

    ''' <summary>My.Application's Run (splash, then main_win, whose Load opens the database and
    ''' shows the login) on a thread of its own; waits for the main window.</summary>
    Private Sub StartProgram()
        Dim t As New Thread(Sub() MyProject.Application.Run(New String() {}))
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Do Until host IsNot Nothing AndAlso host.Visible AndAlso Windows.Forms.Application.OpenForms.OfType(Of Form_login).Any()
            Thread.Sleep(100)
            host = Windows.Forms.Application.OpenForms.OfType(Of main_win).FirstOrDefault()
        Loop
        ' A thread timer posts the watchers to the program's thread, which wakes its message loop
        ' (a modal dialog's loop does not always run a forms timer there).
        watch = New Threading.Timer(Sub()
                                        host.BeginInvoke(New Action(Sub() CloseBoxes()))
                                        host.BeginInvoke(New Action(Sub() FillDialogs()))
                                    End Sub, Nothing, 50, 50)
    End Sub

    ''' <summary>Runs action on the program's thread; its exception is thrown here.</summary>
    Public Sub Run(ByVal action As Action)
        If host Is Nothing Then StartProgram()
        Dim err As Exception = Nothing
        host.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            err = ex
                        End Try
                    End Sub)
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Runs action on the program's thread and returns the messages it showed.</summary>
    Public Function Shown(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Messages.Clear()
        Answer = reply
        Run(action)
        Return New List(Of String)(Messages)
    End Function

    Private Sub CloseBoxes()
        For Each f As Form In New List(Of Form)(Windows.Forms.Application.OpenForms.Cast(Of Form))
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                f.DialogResult = Answer
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                ' Page setup and print dialogs: OK.
                Messages.Add(f.Text)
                FindButton(f, "OK").PerformClick()
            ElseIf TypeOf f Is PrintPreviewDialog AndAlso f.Visible Then
                Messages.Add(f.Text)
                ' Drawn before it closes, as a user sees it: the preview renders its pages.
                CType(f, PrintPreviewDialog).PrintPreviewControl.Refresh()
                f.Close()
            ElseIf TypeOf f Is Dialog1 OrElse TypeOf f Is JalneBex.FormNews Then
                Messages.Add(f.Controls.Cast(Of Control).First(Function(c) TypeOf c IsNot Button).Text)
                f.Close()
            End If
        Next
    End Sub

    Private Function FindButton(ByVal c As Control, ByVal text As String) As Button
        If TypeOf c Is Button AndAlso c.Text = text Then Return c
        For Each child As Control In c.Controls
            Dim b = FindButton(child, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    Private ReadOnly pending As New Dictionary(Of Type, Action(Of Form))
    Private dialogError As Exception

    ''' <summary>Runs open on the program's thread; when it shows a dialog of type T, fill acts on
    ''' it as a user would (it must close it). Returns the messages shown meanwhile.</summary>
    Public Function WithDialog(Of T As Form)(ByVal open As Action, ByVal fill As Action(Of T), Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        pending(GetType(T)) = Sub(f) fill(CType(f, T))
        dialogError = Nothing
        Dim seen = Shown(open, reply)
        If dialogError IsNot Nothing Then Throw New Exception(dialogError.Message, dialogError)
        Assert.False(pending.Remove(GetType(T)), GetType(T).Name & " was not shown")
        Return seen
    End Function

    Private Sub FillDialogs()
        For Each f As Form In New List(Of Form)(Windows.Forms.Application.OpenForms.Cast(Of Form))
            Dim fill As Action(Of Form) = Nothing
            If f.Visible AndAlso pending.TryGetValue(f.GetType(), fill) Then
                pending.Remove(f.GetType())
                Try
                    fill(f)
                Catch ex As Exception
                    dialogError = ex
                    f.DialogResult = DialogResult.Cancel
                End Try
            End If
        Next
    End Sub

    ''' <summary>The stand-in web host on WebPort, serving the files in folder; the program's
    ''' web calls go through it as their proxy.</summary>
    Public Sub StartWebHost(ByVal folder As String)
        If web IsNot Nothing Then web.Kill()
        web = Process.Start(New ProcessStartInfo("mono", "WebHost.exe " & WebPort & " """ & folder & """") With {.UseShellExecute = False})
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & WebPort)
        For i = 1 To 50
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", WebPort)
                End Using
                Return
            Catch ex As Net.Sockets.SocketException
                Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub StopWebHost()
        web.Kill()
        web.WaitForExit()
        web = Nothing
    End Sub

    ''' <summary>Logs in once as the default administrator.</summary>
    Public Sub LoggedIn()
        If started Then Return
        Login("admin", "admin")
        started = True
    End Sub

    Public Function Login(ByVal id As String, ByVal pwd As String) As List(Of String)
        Return Shown(Sub()
                         Dim f = MyProject.Forms.Form_login
                         f.TextBox_lid.Text = id
                         f.TextBox_lpwd.Text = pwd
                         f.Button1.PerformClick()
                     End Sub)
    End Function

    ''' <summary>Opens a screen from the main window's menu, as a user does.</summary>
    Public Sub Menu(ByVal item As String)
        Run(Sub() CType(host.GetType().GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(host), ToolStripMenuItem).PerformClick())
    End Sub

    ''' <summary>Closes the program's main window (ending it) and the web host.</summary>
    Public Sub Close()
        If web IsNot Nothing Then web.Kill()
        If watch IsNot Nothing Then watch.Dispose()
        If host IsNot Nothing Then host.Invoke(Sub() host.Close())
    End Sub

    Public Function Sql(ByVal query As String) As Object
        Dim r As Object = Nothing
        Run(Sub() r = Module1.objSQL.query_SQL(query, "one", MsgBoxResult.No))
        Return r
    End Function
End Module

''' <summary>Every test class shares the one running program; it is closed after the last test.</summary>
<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Close()
    End Sub
End Class
