' One main window and one database at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the stand-in mail database, the main window as Save / Test connects it,
''' and a hand that answers the dialogs the program shows.
''' </summary>
Module Harness
    Public Const MailDb As String = "Server=127.0.0.1;User=mailguard;Pwd=mailguard;Database=hmailserver"

    ''' <summary>
    ''' Runs text on the mail database with values as @p0, @p1, …; returns the first value.
    ''' </summary>
    Public Function Sql(ByVal text As String, ParamArray values() As Object) As Object
        Using con As New MySqlConnection(MailDb), cmd As New MySqlCommand(text, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs act while a timer answers each dialog it opens. A message box gets the next step if that
    ''' is a DialogResult, else Yes (OK for a box without Yes); a visible Login dialog gets the next
    ''' step if that is an Action(Of Login). Returns the texts of the message boxes in order.
    ''' </summary>
    Public Function Answering(ByVal act As Action, ParamArray steps() As Object) As List(Of String)
        Dim texts As New List(Of String)
        Dim pending As New Queue(Of Object)(steps)
        ' Disposed at the end: Mono's finalizer fails on a dialog that still has an owner.
        Dim answered As New HashSet(Of Form)
        Dim busy As Boolean
        Using t As New Timer With {.Interval = 20}
            AddHandler t.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If f.GetType.Name = "MessageBoxForm" AndAlso answered.Add(f) Then
                            texts.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                            f.DialogResult = If(pending.Count > 0 AndAlso TypeOf pending.Peek Is DialogResult, CType(pending.Dequeue, DialogResult), DialogResult.Yes)
                            Return
                        End If
                    Next
                    Dim dialog As Login = Application.OpenForms.OfType(Of Login).FirstOrDefault(Function(l) l.Visible)
                    If dialog IsNot Nothing AndAlso Not busy AndAlso pending.Count > 0 AndAlso TypeOf pending.Peek Is Action(Of Login) Then
                        ' Run outside the tick, so that the timer answers the boxes the step opens.
                        Dim stepNow As Action(Of Login) = CType(pending.Dequeue, Action(Of Login))
                        busy = True
                        answered.Add(dialog)
                        dialog.BeginInvoke(Sub()
                                               stepNow(dialog)
                                               busy = False
                                           End Sub)
                    End If
                End Sub
            t.Start()
            act()
        End Using
        ' Takes up the quit message Application.Exit posts, so that the next dialog is not ended by it.
        Application.DoEvents()
        For Each f As Form In answered
            f.Dispose()
        Next
        Return texts
    End Function

    ''' <summary>
    ''' The main window, shown, after Save / Test to the stand-in mail database; no MailGuard table
    ''' exists before, and every offer to create one is answered Yes.
    ''' </summary>
    Public Function Connected() As frmMain
        For Each table As String In {"mgallowedipstable", "mgrulestable", "mgviolationstable", "mgallowlocaldomainstable"}
            Sql("drop table if exists " & table)
        Next
        File.Delete("dbConnections.txt")
        Dim f As New frmMain
        f.Show()
        Connect(f, "127.0.0.1", "mailguard")
        Return f
    End Function

    ''' <summary>
    ''' Fills the Configuration fields and presses Save / Test, answering Yes; returns the texts shown.
    ''' </summary>
    Public Function Connect(ByVal f As frmMain, ByVal server As String, ByVal password As String, ParamArray steps() As Object) As List(Of String)
        f.txtServerIP.Text = server
        f.txtServerUserName.Text = "mailguard"
        f.txtServerPassword.Text = password
        f.txtDatabase.Text = "hmailserver"
        Return Answering(AddressOf f.BtnConnect.PerformClick, steps)
    End Function

    ''' <summary>
    ''' The Login step that types user and password and presses OK.
    ''' </summary>
    Public Function SignIn(ByVal user As String, ByVal password As String) As Action(Of Login)
        Return Sub(dialog)
                   dialog.txtUserId.Text = user
                   dialog.txtPassword.Text = password
                   dialog.BtnOK.PerformClick()
               End Sub
    End Function
End Module
