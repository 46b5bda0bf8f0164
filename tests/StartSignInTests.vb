''' <summary>
''' Start, sign-in with UseEmpower = y and the saved servers it lists.
''' </summary>
Public Class StartSignInTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from these settings, which
    ''' point sign-in at the local application database.
    ''' </summary>
    Public Sub New()
        For Each setting In {"ServerIP=127.0.0.1", "ServerUserName=mailguard", "ServerPassword=mailguard", "Database=empowerdata", "AppName=MailGuard signed in"}
            MailGuard.My.MySettings.Default(setting.Split("="c)(0)) = setting.Split("="c)(1)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Reload discards the in-memory changes so later tests see the saved settings; LoggedIn is
        ' a shared module field and would otherwise carry a sign-in into the next test.
        MailGuard.My.MySettings.Default.Reload()
        LoggedIn = False
    End Sub

    ''' <summary>
    ''' The main window shown with UseEmpower = y, its dialogs answered by steps; texts gets what they said.
    ''' </summary>
    Private Shared Function Start(ByRef texts As List(Of String), ParamArray steps() As Object) As frmMain
        ' With UseEmpower "y", showing the main window opens the Login dialog.
        MailGuard.My.MySettings.Default("UseEmpower") = "y"
        Dim f As New frmMain
        ' Showing the form runs its load inside Answering, so the Login dialog and every box
        ' opened during load are handled by steps.
        texts = Answering(AddressOf f.Show, steps)
        Return f
    End Function

    <Fact>
    Public Sub StartOpensTheMainWindow()
        ' Starts the real program under Mono and waits up to thirty seconds for a window with
        ' exactly this title; xdotool prints the ids it finds, so non-empty output means the
        ' window appeared.
        Using app = Process.Start("mono", "MailGuard.exe"),
              find = Process.Start(New ProcessStartInfo("timeout", "30 xdotool search --sync --name ""^MailGuard Control Center$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim windows As String = find.StandardOutput.ReadToEnd()
            ' Read before Kill, so a program that ended early fails the test.
            Dim running As Boolean = Not app.HasExited
            app.Kill()
            Assert.True(running)
            Assert.NotEmpty(windows.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub SignInShowsTheAppNameAndListsEverySavedServer()
        Using saving = Connected()
            ' Connected saves the first server, and Connect with another host name adds a second
            ' line to dbConnections.txt.
            Connect(saving, "localhost", "mailguard")
        End Using
        Dim texts As List(Of String) = Nothing
        Using f = Start(texts, SignIn("1001", "secret"))
            Assert.Empty(texts)
            Assert.True(LoggedIn)
            Assert.Equal("MailGuard signed in", f.Text)
            Assert.Equal({"127.0.0.1", "localhost"}, f.comboServerList.Items.Cast(Of String))
            f.comboServerList.SelectedIndex = 1
            ' Choosing a saved server fills all four Configuration fields, with the password in
            ' plain text although the file holds it encrypted.
            Assert.Equal({"localhost", "mailguard", "mailguard", "hmailserver"}, {f.txtServerIP.Text, f.txtServerUserName.Text, f.txtServerPassword.Text, f.txtDatabase.Text})
        End Using
    End Sub

    <Fact>
    Public Sub WrongUserOrPasswordIsRefusedAndTheDialogStays()
        Dim texts As List(Of String) = Nothing
        ' An empty user id and a wrong password each give the same message and leave the dialog
        ' open for the next step, and the third step signs in.
        Using f = Start(texts, SignIn("", "secret"), SignIn("1001", "wrong"), SignIn("1001", "secret"))
            Assert.Equal({"Invalid user id or password.", "Invalid user id or password."}, texts)
            Assert.True(LoggedIn)
            Assert.False(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub CancelEndsTheProgram()
        Dim texts As List(Of String) = Nothing
        ' Cancel closes the dialog with LoggedIn still False, after which the main window is
        ' disposed.
        Using f = Start(texts, CType(Sub(dialog As Login) dialog.BtnCancel.PerformClick(), Action(Of Login)))
            Assert.False(LoggedIn)
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub NoApplicationRowEndsTheProgram()
        ' No application row has this AppId, so the load ends with a single message.
        MailGuard.My.MySettings.Default("AppId") = "99"
        Dim texts As List(Of String) = Nothing
        Using f = Start(texts)
            Assert.Equal({"The server is not able to find an entry point for this Application."}, texts)
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableSettingsServerEndsTheProgram()
        MailGuard.My.MySettings.Default("ServerPassword") = "wrong"
        Dim texts As List(Of String) = Nothing
        Using f = Start(texts)
            ' A failed connection with the settings is reported as the load handler's name, a
            ' carriage return, then the MySQL error.
            Assert.StartsWith("MainForm_Load" & vbCr & "Access denied", texts.First)
            Assert.True(f.IsDisposed)
        End Using
    End Sub
End Class
