''' <summary>
''' What the forms share: the connection string in use, the signed-in state, the message boxes and
''' the data helpers.
''' </summary>
Module Common
    ''' <summary>
    ''' Set by sign-in to the application database and by Save / Test to the mail database.
    ''' </summary>
    Public constring As String = ""
    ''' <summary>
    ''' Filled by frmMain.loadUsers; the Login dialog looks users up in it by UserId.
    ''' </summary>
    Public UsersTable As DataTable
    ''' <summary>
    ''' Set by the Login dialog when a user id and password match.
    ''' </summary>
    Public LoggedIn As Boolean

    Public ReadOnly Property AppId As String
        Get
            Return My.Settings.AppId
        End Get
    End Property

    Public Sub Inform(ByVal msg As String)
        MessageBox.Show(msg, My.Settings.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub err(ByVal msg As String)
        MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub ErrorHandler(ByVal msg As String)
        MessageBox.Show(msg, "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Fills dt from the query over constring, emptying it first unless AppendRows is True. A
    ''' failure is shown through err and leaves dt as it was emptied.
    ''' </summary>
    Public Sub LoadInlineData(ByVal dt As DataTable, ByVal AppendRows As Boolean, ByVal sql As String)
        Try
            Using con As New MySqlConnection(constring), da As New MySqlDataAdapter(sql, con)
                If Not AppendRows Then dt.Clear()
                da.Fill(dt)
            End Using
        Catch ex As Exception
            err(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs sql over constring: with scalar True returns the first value of the result, else the
    ''' number of rows changed.
    ''' </summary>
    Public Function xSQL(ByVal sql As String, ByVal scalar As Boolean) As Object
        Using con As New MySqlConnection(constring), cmd As New MySqlCommand(sql, con)
            con.Open()
            If scalar Then Return cmd.ExecuteScalar()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' The key of the stored-password cipher: Enkrypt and Dekrypt are its two directions.
    ''' </summary>
    Private Function Cipher() As TripleDES
        Cipher = TripleDES.Create()
        Cipher.Key = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("MailGuard"))
        Cipher.Mode = CipherMode.ECB
    End Function

    ''' <summary>
    ''' Encrypts a password for dbConnections.txt or ApplicationTable.AppPwd; the Base64 result holds
    ''' no ";" and no line break.
    ''' </summary>
    Public Function Enkrypt(ByVal plain As String) As String
        Dim data As Byte() = Encoding.UTF8.GetBytes(plain)
        Return Convert.ToBase64String(Cipher().CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
    End Function

    Public Function Dekrypt(ByVal encrypted As String) As String
        Dim data As Byte() = Convert.FromBase64String(encrypted)
        Return Encoding.UTF8.GetString(Cipher().CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Function
End Module
