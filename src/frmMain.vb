' Runs a Windows Forms screen for editing mail rules and allowed IP lists that are kept in a MySQL
' database. On load, when the UseEmpower setting is "y", it reads this application's connection
' details from a common database, loads the permitted users and shows the login dialog modally.
' Closing that dialog either exits or enables the tabs and reads saved server entries from
' dbConnections.txt into DBConnections and the server combo. Connecting to a server rewrites that
' file, sets constring, checks the required tables and offers to create or upgrade them, then
' fills the sender list. Selecting a sender loads its rules into rulesDt, which the later lookup
' and save handlers consult.
Imports System.IO
Imports MySqlConnector

Public Class frmMain
    ''' <summary>
    ''' Declared WithEvents so that Login_Close can handle the dialog's FormClosed event.
    ''' </summary>
    Private WithEvents loginForm As New Login
    ''' <summary>
    ''' Holds one saved server entry. Pwd holds the password as typed, and only the line written to
    ''' dbConnections.txt carries its Enkrypt form.
    ''' </summary>
    Public Structure ServerCreds
        Dim serverIP As String
        Dim UserName As String
        Dim Pwd As String
        Dim DB As String

    End Structure
    ''' <summary>
    ''' Keyed by server IP, so there is one entry per IP. A file line that repeats an IP throws in
    ''' Add and is skipped. In BtnConnect the ContainsKey check keeps the credentials already stored
    ''' for a known IP rather than replacing them.
    ''' </summary>
    Dim DBConnections As New Dictionary(Of String, ServerCreds)

    ''' <summary>
    ''' Works in two steps. The connection built from My.Settings is used only to read this AppId's
    ''' row from ApplicationTable. That row, with its password passed through Dekrypt, becomes
    ''' constring, and the second connection stays open while the users are loaded and the login
    ''' dialog runs.
    ''' </summary>
    Private Sub InitializeConnection()

        Dim con As New MySqlConnection("server=" & My.Settings.ServerIP & ";uid=" & My.Settings.ServerUserName & ";pwd=" & My.Settings.ServerPassword & ";database=" & My.Settings.Database & ";")
        Try
            con.Open()
        Catch ex As Exception
            ErrorHandler("MainForm_Load" & vbCr & ex.Message)
            Application.Exit()
        End Try
        'Try connecting to the Common database
        Try
            Dim tmpDT As New DataTable
            Dim tmpMySQLCmd As New MySqlCommand("Select AppIp,AppUID,AppPwd,AppDatabase from ApplicationTable where AppId=" & AppId, con)
            Dim tmpMYSQLDataAdapter As New MySqlDataAdapter(tmpMySQLCmd)
            tmpMYSQLDataAdapter.Fill(tmpDT)
            ' Exactly one row is expected; zero rows or several rows both lead to the critical
            ' message and an exit.
            If tmpDT.Rows.Count = 1 Then
                ' The first connection is released before the application connection opens. The
                ' Finally block disposes it again, and a second Dispose is allowed on .NET
                ' disposables.
                con.Close()
                con.Dispose()
                With tmpDT.Rows(0)
                    constring = "server=" & .Item("AppIp").ToString & ";uid=" & .Item("AppUID").ToString & ";pwd=" & Dekrypt(.Item("AppPwd").ToString) & ";database=" & .Item("AppDatabase").ToString & ";"
                    ' The Using block keeps tmpConApp open until ShowDialog returns, which happens
                    ' only after Login_Close has already run for the closing dialog.
                    Using tmpConApp As New MySqlConnection(constring)
                        tmpConApp.Open()
                        ' Runs before ShowDialog so that UsersTable is filled by the time the
                        ' login dialog appears.
                        loadUsers()


                        ' Blocks until the dialog closes. FormClosed, and with it Login_Close and
                        ' the file load, fires before this call returns.
                        loginForm.ShowDialog()

                    End Using
                End With
            Else
                con.Close()
                con.Dispose()
                MessageBox.Show("The server is not able to find an entry point for this Application.", "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Application.Exit()
            End If
        Catch sqlEx As MySqlException
            ErrorHandler("MainForm_Load" & vbCr & sqlEx.Message)
            Application.Exit()
        Catch ex As Exception
            ErrorHandler("MainForm_Load" & vbCr & ex.Message)
            Application.Exit()
        Finally
            con.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills UsersTable with the employees granted access to this AppId, joining the access,
    ''' employee and password tables and sorting by id. Only a NullReferenceException is caught
    ''' here; any other exception reaches the Catch blocks in InitializeConnection, which report it
    ''' and exit.
    ''' </summary>
    Private Sub loadUsers()
        Try
            UsersTable = New DataTable
            LoadInlineData(UsersTable, False, "Select Empowerdata.EmployeeTable.EmpID as UserId,EmpName as UserName,Empowerdata.emp_pwdTable.Pass as 'Password',UserType from Empowerdata.emp_ProgramAccessTable Inner Join Empowerdata.EmployeeTable inner join empowerdata.emp_pwdTable on empowerdata.emp_ProgramAccessTable.EmpId=empowerdata.EmployeeTable.EmpId and empowerdata.emp_pwdTable.empid=empowerdata.EmployeeTable.empid where empowerdata.emp_ProgramAccessTable.AppId=" & AppId.ToString & " order by empowerdata.employeetable.Empid asc")
            ' Passing True makes UserId the primary key, so Rows.Find can look up users by id, and
            ' a duplicate id in the result makes Add throw.
            If Not (UsersTable.Constraints.Contains("UserId")) Then UsersTable.Constraints.Add("UserId", UsersTable.Columns("UserId"), True)
        Catch nullEx As NullReferenceException
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Runs whenever the login dialog closes. When LoggedIn is False the application exits;
    ''' otherwise the tabs are enabled and the saved servers are loaded. If the file is missing, the
    ''' outer Catch leaves the list empty.
    ''' </summary>
    Private Sub Login_Close(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles loginForm.FormClosed
        If LoggedIn Then
            TabControl1.Enabled = True
            Try
                'Fetch all Db connections previously provided
                Dim vData As String = File.ReadAllText("dbConnections.txt")
                ' Lines are written with Environment.NewLine, which ends in a line feed on every
                ' platform; a carriage return before it is left after the last ";" and ignored.
                ' The empty piece after the last line throws and is skipped by the inner Catch.
                For Each conn As String In vData.Split(vbLf)
                    Try
                        Dim tmpCreds As New ServerCreds
                        ' Fields are read by position, not by key, so the order server;user;pwd;db
                        ' written by BtnConnect must not change. Split("=")(1) takes only the text
                        ' between the first and second "=".
                        tmpCreds.serverIP = conn.Split(";")(0).Split("=")(1)
                        tmpCreds.UserName = conn.Split(";")(1).Split("=")(1)
                        ' Takes everything after the first "=", so an Enkrypt value that contains
                        ' "=" stays whole. For example, "pwd=abc=" gives IndexOf 3 and length 8,
                        ' so Substring(4, 4) returns "abc=".
                        tmpCreds.Pwd = conn.Split(";")(2).Substring(conn.Split(";")(2).IndexOf("=") + 1, conn.Split(";")(2).Length - conn.Split(";")(2).IndexOf("=") - 1)
                        tmpCreds.Pwd = Dekrypt(tmpCreds.Pwd)
                        tmpCreds.DB = conn.Split(";")(3).Split("=")(1)
                        ' Add runs before the combo add, so a duplicate IP throws first and never
                        ' puts a second copy in comboServerList.
                        DBConnections.Add(tmpCreds.serverIP, tmpCreds)
                        comboServerList.Items.Add(tmpCreds.serverIP)
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception

            End Try


            ' The title comes from the AppName setting only after a successful login.
            Me.Text = My.Settings.AppName

        Else
            Application.Exit()
        End If




    End Sub
    ''' <summary>
    ''' The setting is compared case-insensitively. When it is not "y", no login dialog appears and
    ''' dbConnections.txt is not read, because both steps happen only through InitializeConnection
    ''' and Login_Close.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Settings.UseEmpower.ToLower = "y" Then
            InitializeConnection()

        End If

    End Sub

    ''' <summary>
    ''' Opens a connection from the four textboxes. On success it saves the server list, sets
    ''' constring and the status label, then checks each required table in turn. Each check is a
    ''' limit-1 select, and any MySqlException from it is treated as a missing or outdated table.
    ''' After the checks it loads the senders and the webmail IPs.
    ''' </summary>
    Private Sub BtnConnect_Click(sender As Object, e As EventArgs) Handles BtnConnect.Click
        Using conn As New MySqlConnection("Server=" & txtServerIP.Text.Trim & ";" & "User=" & txtServerUserName.Text.Trim & ";" & "Pwd=" & txtServerPassword.Text.Trim & ";" & "Database=" & txtDatabase.Text.Trim)
            Using comm As MySqlCommand = New MySqlCommand("", conn)
                Try
                    conn.Open()
                    ' Truncates the file first; each dictionary entry is then appended below, so
                    ' the file ends up holding the dictionary's full contents.
                    My.Computer.FileSystem.WriteAllText("dbConnections.txt", "", False)
                    ' A known IP keeps its stored entry, although constring below still uses the
                    ' values typed in the textboxes.
                    If Not DBConnections.ContainsKey(txtServerIP.Text.Trim) Then
                        Try
                            Dim tmpCreds As New ServerCreds
                            tmpCreds.serverIP = txtServerIP.Text.Trim
                            tmpCreds.UserName = txtServerUserName.Text.Trim
                            tmpCreds.Pwd = txtServerPassword.Text.Trim
                            tmpCreds.DB = txtDatabase.Text.Trim
                            DBConnections.Add(tmpCreds.serverIP, tmpCreds)
                            comboServerList.Items.Add(tmpCreds.serverIP)
                        Catch ex As Exception
                        End Try
                    End If
                    For Each kvp As KeyValuePair(Of String, ServerCreds) In DBConnections
                        ' Writes one line per entry in the server;user;pwd;db order that
                        ' Login_Close parses by position, with Pwd passed through Enkrypt.
                        ' Environment.NewLine ends each line.
                        My.Computer.FileSystem.WriteAllText("dbConnections.txt", "server=" & kvp.Value.serverIP & ";" & "user=" & kvp.Value.UserName & ";" & "pwd=" & Enkrypt(kvp.Value.Pwd) & ";" & "db=" & kvp.Value.DB & ";" & Environment.NewLine, True)
                    Next
                    ' Built from the textboxes, not from the stored entry. It is set before the
                    ' table checks, so it stays set even when a later check exits.
                    constring = "Server=" & txtServerIP.Text.Trim & ";" & "User=" & txtServerUserName.Text.Trim & ";" & "Pwd=" & txtServerPassword.Text.Trim & ";" & "Database=" & txtDatabase.Text.Trim
                    lblConnectionStatus.Text = "Connection Status : Connected!"
                    Try
                        comm.CommandText = "Select accountallowedips from mgallowedipstable limit 1"
                        comm.ExecuteScalar()
                    Catch sqlEx As MySqlException
                        If MessageBox.Show("The table `mgallowedipstable` does not exist." & vbCrLf & "Would you like MailGuard to try creating it?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Try
                                comm.CommandText = "CREATE TABLE `mgallowedipstable` (`Sno` int(255) NOT NULL AUTO_INCREMENT,`Accountaddress` varchar(255) NOT NULL,`AccountAllowedIPs` varchar(255) NOT NULL,`LastModified` timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,PRIMARY KEY (`Sno`),UNIQUE KEY `c` (`Accountaddress`,`AccountAllowedIPs`),KEY `a` (`Accountaddress`),KEY `b` (`AccountAllowedIPs`)) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=utf8;"
                                comm.ExecuteNonQuery()
                                Inform("The table `mgallowedipstable` was successfully created.")
                            Catch ex As MySqlException
                                err("Sorry, unable to create the table. Please check if the provided user has CREATE rights and try again.")
                                ' Exit Sub skips the remaining checks and the sender list load,
                                ' but constring and the status label were already set above.
                                Exit Sub
                            End Try

                        Else
                            err("Table `mgallowedipstable` must be defined before you can use this program.")
                            Exit Sub
                        End If

                    End Try
                    Try
                        comm.CommandText = "Select FromEmail from mgrulestable limit 1"
                        comm.ExecuteScalar()
                    Catch sqlEx As MySqlException
                        If MessageBox.Show("The table `mgrulestable` does not exist in the maildb database." & vbCrLf & "Would you like MailGuard to try creating it?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Try
                                comm.CommandText = "CREATE TABLE `mgrulestable` (`RuleId` int(255) NOT NULL AUTO_INCREMENT,`FromEmail` varchar(255) NOT NULL,`ToEmail` varchar(255) NOT NULL,`Remarks` varchar(200) DEFAULT '',`LastModified` timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,`Enabled` char(1) DEFAULT 'y' COMMENT 'y/n - Is this rule enabled or not',PRIMARY KEY (`RuleId`),UNIQUE KEY `c` (`FromEmail`,`ToEmail`),KEY `a` (`FromEmail`),KEY `b` (`ToEmail`)) ENGINE=InnoDB AUTO_INCREMENT=111 DEFAULT CHARSET=utf8;"
                                comm.ExecuteNonQuery()
                                Inform("The table `mgrulestable` was successfully created.")
                            Catch ex As MySqlException
                                err("Sorry, unable to create the table. Please check if the provided user has CREATE rights and try again.")
                                Exit Sub
                            End Try
                        Else
                            err("Table `mgrulestable` must be defined before you can use this program.")
                            Exit Sub
                        End If

                    End Try
                    Try
                        ' Runs after the creation step, so a table created just above passes. An
                        ' older table that lacks any of the three columns fails the select and is
                        ' offered the upgrade.
                        comm.CommandText = "Select `Enabled`,`Remarks`,`LastModified` from mgrulestable limit 1"
                        comm.ExecuteScalar()
                    Catch sqlEx As MySqlException
                        If MessageBox.Show("The table `mgrulestable` exists but is of an earlier version and must be upgraded." & vbCrLf & "Would you like MailGuard to try upgrading it?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Try
                                ' The ALTERs run one after another; the first one that fails jumps
                                ' to the Catch, and any later ones are skipped.
                                comm.CommandText = "Alter table mgrulestable add column `Remarks` varchar(200) DEFAULT '';"
                                comm.ExecuteNonQuery()
                                comm.CommandText = "Alter table mgrulestable add column `LastModified` timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP;"
                                comm.ExecuteNonQuery()
                                comm.CommandText = "Alter table mgrulestable add column `Enabled` char(1) DEFAULT 'y' COMMENT 'y/n - Is this rule enabled or not';"
                                comm.ExecuteNonQuery()
                                ' Stamps every existing rule with the current time.
                                comm.CommandText = "Update mgrulestable set lastModified=now()"
                                comm.ExecuteNonQuery()
                                Inform("The table was successfully upgraded.")
                            Catch ex As MySqlException
                                err("Sorry, unable to upgrade the table. Please check if the provided user has ALTER rights and try again.")
                                Exit Sub
                            End Try
                        Else
                            err("Table `mgrulestable` must be upgraded before you can use this program.")
                            Exit Sub
                        End If

                    End Try
                    Try
                        comm.CommandText = "Select FromEmail from mgviolationstable limit 1"
                        comm.ExecuteScalar()
                    Catch sqlEx As MySqlException
                        If MessageBox.Show("The table `mgviolationstable` does not exist in the maildb database." & vbCrLf & "Would you like MailGuard to try creating it?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Try
                                comm.CommandText = "CREATE TABLE `mgviolationstable` (`Sno` int(255) NOT NULL AUTO_INCREMENT,`FromEmail` varchar(255) NOT NULL,`FromIP` varchar(18) DEFAULT NULL,`ToEmail` varchar(255) NOT NULL DEFAULT '',`Message` varchar(200) DEFAULT '',`EventTime` timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP,PRIMARY KEY (`Sno`)) ENGINE=InnoDB AUTO_INCREMENT=116 DEFAULT CHARSET=utf8;"
                                comm.ExecuteNonQuery()
                                Inform("The table `mgviolationstable` was successfully created.")
                            Catch ex As MySqlException
                                err("Sorry, unable to create the table. Please check if the provided user has CREATE rights and try again.")
                                Exit Sub
                            End Try

                        Else
                            err("Table `mgviolationstable` must be defined before you can use this program.")
                            Exit Sub
                        End If

                    End Try
                    Try
                        comm.CommandText = "Select FromEmail from mgallowLocalDomainsTable limit 1"
                        comm.ExecuteScalar()
                    Catch sqlEx As MySqlException
                        If MessageBox.Show("The table `mgallowLocalDomainsTable` does not exist in the maildb database." & vbCrLf & "Would you like MailGuard to try creating it?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Try
                                comm.CommandText = "CREATE TABLE `mgallowlocaldomainstable` ( `FromEmail` varchar(255) NOT NULL,  PRIMARY KEY (`FromEmail`)) ENGINE=InnoDB DEFAULT CHARSET=utf8;"
                                comm.ExecuteNonQuery()
                                Inform("The table `mgallowLocalDomainsTable` was successfully created.")
                            Catch ex As MySqlException
                                err("Sorry, unable to create the table. Please check if the provided user has CREATE rights and try again.")
                                Exit Sub
                            End Try
                        Else
                            err("Table `mgAllowLocalDomainsTable` must be defined before you can use this program.")
                            Exit Sub
                        End If

                    End Try
                    ' Also reads MailGuard.vbs into TextBox1. If that file is missing, the
                    ' exception reaches the Catch blocks below and is shown through err.
                    ReloadFromEmailAddresses()
                    comm.CommandText = "Select Ifnull(group_concat(AccountAllowedIps),"""") from mgAllowedIpsTable where AccountAddress=""*"""
                    txtWebmailIps.Text = comm.ExecuteScalar

                Catch sqlEx As MySqlException
                    err(sqlEx.Message)
                Catch ex As Exception
                    err(ex.Message)
                End Try
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Fills lstFromEmail with the distinct addresses from hm_accounts in ascending order. Clearing
    ''' the list drops the current selection, which raises lstFromEmail_SelectedIndexChanged with
    ''' nothing selected.
    ''' </summary>
    Public Sub ReloadFromEmailAddresses()
        Dim tmpDT As New DataTable
        LoadInlineData(tmpDT, False, "Select distinct accountaddress from hm_accounts order by 1 asc")
        lstFromEmail.Items.Clear()
        For Each row As DataRow In tmpDT.Rows
            lstFromEmail.Items.Add(row.Item("AccountAddress").ToString)
        Next
        ' The path is relative, so the file is looked up in the process's current directory.
        TextBox1.Text = My.Computer.FileSystem.ReadAllText("MailGuard.vbs")
    End Sub
    ''' <summary>
    ''' Shows the selected sender, reads its allowed IPs from the first matching row, then clicks
    ''' BtnLoadRules so that the rules list and the exception checkbox follow the selection.
    ''' </summary>
    Private Sub lstFromEmail_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFromEmail.SelectedIndexChanged
        Try
            ' Returns early when the list has just been cleared or reloaded and nothing is
            ' selected.
            If lstFromEmail.SelectedItem Is Nothing Then Exit Sub
            txtFromEmail.Text = lstFromEmail.SelectedItem.ToString
            txtAllowedIPs.Text = xSQL("Select accountallowedips from mgallowedipstable where accountaddress=""" & MySqlHelper.EscapeString(lstFromEmail.SelectedItem.ToString) & """ limit 1", True)
            BtnLoadRules.PerformClick()
        Catch ex As Exception
            err(ex.Message)
        End Try
        
        
    End Sub

    ''' <summary>
    ''' The local-domain exception row is always deleted and then inserted again only when the box
    ''' is checked, so the checkbox alone decides the stored state. The confirmation message also
    ''' appears when the IP block below is skipped.
    ''' </summary>
    Private Sub BtnSaveFromEmailAddress_Click(sender As Object, e As EventArgs) Handles BtnSaveFromEmailAddress.Click
        xSQL("Delete from mgAllowLocalDomainstable where fromEmail=""" & MySqlHelper.EscapeString(txtFromEmail.Text.Trim) & """", False)
        If chkAllowException.Checked Then
            xSQL("Insert into mgAllowLocalDomainsTable (FromEmail) Values (""" & MySqlHelper.EscapeString(txtFromEmail.Text.Trim) & """)", False)
        End If
        ' When either box is blank, the stored IP rows for the address are left as they are.
        If txtAllowedIPs.Text.Trim <> "" AndAlso txtFromEmail.Text.Trim <> "" Then
            Try
                xSQL("Delete from mgAllowedIpsTable where accountAddress=""" & MySqlHelper.EscapeString(txtFromEmail.Text.Trim) & """", False)
                For Each tmpAllowedIP As String In txtAllowedIPs.Text.Split(",")
                    If tmpAllowedIP.Trim <> "" Then
                        xSQL("replace into mgallowedipstable (accountaddress,accountallowedips) values(""" & MySqlHelper.EscapeString(txtFromEmail.Text.Trim) & """,""" & MySqlHelper.EscapeString(tmpAllowedIP.Trim) & """)", False)
                    End If
                Next
                ' Reloading clears the sender selection, so the editor fields stop following a
                ' selected item.
                ReloadFromEmailAddresses()
            Catch ex As Exception
                err(ex.Message)
                Exit Sub
            End Try
        End If
        Inform("Changes updated successfully.")
    End Sub
    ''' <summary>
    ''' Shared by BtnLoadRules, lstToEmail_SelectedIndexChanged and BtnSaveRule. Its primary key on
    ''' ToEmail lets Rows.Find both fill the editor and decide between insert and update.
    ''' </summary>
    Private rulesDt As New DataTable
    ''' <summary>
    ''' Loads the selected sender's rules, enabled ones first (because "y" sorts after "n" and the
    ''' order is descending), then sets the exception checkbox. The editor fields are reset even
    ''' when no sender is selected.
    ''' </summary>
    Private Sub BtnLoadRules_Click(sender As Object, e As EventArgs) Handles BtnLoadRules.Click
        If lstFromEmail.SelectedItem IsNot Nothing Then
            lstToEmail.Items.Clear()
            LoadInlineData(rulesDt, False, "Select ToEmail,Enabled,Remarks,LastModified from mgrulestable where FromEmail=""" & MySqlHelper.EscapeString(lstFromEmail.SelectedItem.ToString) & """ order by Enabled desc,ToEmail asc")
            For Each row As DataRow In rulesDt.Rows
                lstToEmail.Items.Add(row.Item("ToEmail").ToString)
            Next
            txtFromEmailTest.Text = lstFromEmail.SelectedItem.ToString
            ' FromEmail is the primary key of mgAllowLocalDomainsTable, so the count can only be 0
            ' or 1.
            If CInt(xSQL("Select count(*) from mgAllowLocalDomainsTable where FromEmail=""" & MySqlHelper.EscapeString(lstFromEmail.SelectedItem.ToString) & """", True)) = 1 Then
                chkAllowException.Checked = True
            Else
                chkAllowException.Checked = False
            End If
        End If

        txtToEmail.Clear()
        chkEnabled.Checked = True
        txtRemarks.Clear()
        lblLastModified.Text = ""
        ' Columns(0) is ToEmail, given the select's column order. For a single FromEmail, the
        ' table's UNIQUE (FromEmail, ToEmail) key keeps ToEmail values distinct, which the primary
        ' key requires.
        If rulesDt.PrimaryKey.Length = 0 Then
            Dim pkCol(0) As DataColumn
            pkCol(0) = rulesDt.Columns(0)
            rulesDt.PrimaryKey = pkCol
        End If
    End Sub

    ''' <summary>
    ''' SelectedItem is an Object assigned straight to Text. When the list is cleared, Text becomes
    ''' "" and Find returns Nothing, so the other fields keep their values.
    ''' </summary>
    Private Sub lstToEmail_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstToEmail.SelectedIndexChanged
        txtToEmail.Text = lstToEmail.SelectedItem
        txtToEmailTest.Text = lstToEmail.SelectedItem
        ' Find compares keys case-insensitively, because the DataTable default for CaseSensitive
        ' is False.
        Dim vRow As DataRow = rulesDt.Rows.Find(txtToEmail.Text)
        If vRow IsNot Nothing Then
            If vRow.Item("Enabled").ToString.ToLower = "y" Then
                chkEnabled.Checked = True
            Else
                chkEnabled.Checked = False
            End If
            txtRemarks.Text = vRow.Item("Remarks").ToString
            lblLastModified.Text = "Last Modified on : " & vRow.Item("Lastmodified").ToString

        End If

    End Sub

    Private Sub BtnSaveRule_Click(sender As Object, e As EventArgs) Handles BtnSaveRule.Click
        If lstFromEmail.SelectedItem Is Nothing OrElse lstFromEmail.SelectedItem.ToString = "" Then
            err("Please select a FromEmail address first")
        Else
            ' A rule passes only if it contains "@" but does not start or end with it. For
            ' example, "*@example.com" passes, while "user@" and "@example.com" fail. This test
            ' uses the untrimmed text.
            If Not txtToEmail.Text.Contains("@") Or txtToEmail.Text.EndsWith("@") Or txtToEmail.Text.StartsWith("@") Then
                err("A rule must be in the format User@Domain / *@domain / *@*")
                txtToEmail.Focus()
                txtToEmail.SelectAll()
                Exit Sub
            End If
            If txtToEmail.Text.Trim = "" Then
                err("Please enter the `ToEmail` value for defining this rule.")
                txtToEmail.Focus()
                Exit Sub
            End If
            If txtRemarks.Text.Trim = "" Then
                err("Please enter the reason/approval for saving this rule.")
                txtRemarks.Focus()
                Exit Sub
            End If
            If MessageBox.Show("Are you sure you wish to save this rule?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Decides between insert and update against the rules as last loaded for this
                ' sender, not against the database.
                If rulesDt.Rows.Find(txtToEmail.Text.Trim) Is Nothing Then
                    ' Enabled is stored as "y" or "n", the same values
                    ' lstToEmail_SelectedIndexChanged reads back.
                    xSQL("Insert into mgrulestable (FromEmail,ToEmail,Remarks,Enabled) Values(""" & MySqlHelper.EscapeString(lstFromEmail.SelectedItem.ToString) & """,""" & MySqlHelper.EscapeString(txtToEmail.Text.Trim) & """,""" & MySqlHelper.EscapeString(txtRemarks.Text.Trim) & """,""" & IIf(chkEnabled.Checked, "y", "n") & """)", False)
                    Inform("Rule added successfully.")
                Else
                    xSQL("Update mgrulestable Set Remarks=""" & MySqlHelper.EscapeString(txtRemarks.Text.Trim) & """,Enabled=""" & IIf(chkEnabled.Checked, "y", "n") & """ where FromEmail=""" & MySqlHelper.EscapeString(lstFromEmail.SelectedItem.ToString) & """ and ToEmail=""" & MySqlHelper.EscapeString(txtToEmail.Text.Trim) & """", False)
                    Inform("Rule updated successfully.")
                End If
                ' Reloads the list and rulesDt and resets the editor fields.
                BtnLoadRules.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes both addresses to the MGCheck database function. An empty result means every
    ''' recipient may be emailed; any other text is shown as the list of blocked recipients.
    ''' </summary>
    Private Sub BtnSendTestMail_Click(sender As Object, e As EventArgs) Handles BtnSendTestMail.Click
        If txtFromEmailTest.Text.Trim <> "" AndAlso txtToEmailTest.Text.Trim <> "" Then
            Try
                Dim errString As String = xSQL("Select MGCheck(""" & MySqlHelper.EscapeString(txtFromEmailTest.Text) & """,""" & MySqlHelper.EscapeString(txtToEmailTest.Text) & """)", True).ToString
                If errString = "" Then
                    Inform("All recipients can be emailed.")
                Else
                    Inform("The following recipients cannot be emailed:" & vbCrLf & errString)
                End If
            Catch ex As Exception
                err(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Items in comboServerList come only from DBConnections keys, so the selected text is always a
    ''' key. The stored Pwd is shown as held in memory, not in its Enkrypt form.
    ''' </summary>
    Private Sub comboServerList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboServerList.SelectedIndexChanged
        Dim targetSvr As ServerCreds = DBConnections.Item(comboServerList.Text)
        txtDatabase.Text = targetSvr.DB
        txtServerIP.Text = targetSvr.serverIP
        txtServerUserName.Text = targetSvr.UserName
        txtServerPassword.Text = targetSvr.Pwd
    End Sub

    ''' <summary>
    ''' Each action fills DataGridView1 with a fresh table, or deletes violations. Nothing happens
    ''' for any other text.
    ''' </summary>
    Private Sub comboAction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboAction.SelectedIndexChanged
        Select Case comboAction.Text
            Case "Show Allowed IPs"
                Dim allowedIpsDt As New DataTable
                LoadInlineData(allowedIpsDt, False, "Select accountaddress,accountallowedips from mgallowedipstable order by lastmodified desc")
                DataGridView1.DataSource = allowedIpsDt

            Case "Show All Rules"
                ' This local variable shadows the rulesDt field, so the editor's table and its
                ' primary key stay untouched.
                Dim rulesDt As New DataTable
                LoadInlineData(rulesDt, False, "Select * from mgrulestable")
                DataGridView1.DataSource = rulesDt

            Case "Show Violations"
                Dim violationsDt As New DataTable
                ' Date(EventTime) drops the time, so the range takes in the whole of both dates.
                LoadInlineData(violationsDt, False, "Select * from mgviolationstable where Date(EventTime) between Date('" & dtpStartDate.Value.ToString("yyyy-MM-dd") & "') and Date('" & dtpEndDate.Value.ToString("yyyy-MM-dd") & "') order by EventTime DESC")
                DataGridView1.DataSource = violationsDt

            Case "Purge Violations"
                ' Only the purge checks the date order. Show Violations with reversed dates simply
                ' returns no rows, because BETWEEN with a low bound above the high bound matches
                ' nothing.
                If dtpStartDate.Value.Date > dtpEndDate.Value.Date Then
                    MessageBox.Show("End Date value has to be greater than Start Date value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If MessageBox.Show("Are you sure you wish to delete all MG violation entries between " & dtpStartDate.Value.ToString("yyyy-MM-dd") & " and " & dtpEndDate.Value.ToString("yyyy-MM-dd") & " ?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Uses the same date condition as Show Violations, so it removes exactly the
                    ' rows that view lists for the same two dates.
                    xSQL("Delete from mgviolationstable where Date(EventTime) between Date('" & dtpStartDate.Value.ToString("yyyy-MM-dd") & "') and Date('" & dtpEndDate.Value.ToString("yyyy-MM-dd") & "')", False)
                    MessageBox.Show("Violation entries deleted.", "Deletion complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Replaces every "*" row with one row per non-blank comma-separated piece, matching the format
    ''' that BtnConnect reads back with group_concat.
    ''' </summary>
    Private Sub BtnSaveWebmailIP_Click(sender As Object, e As EventArgs) Handles BtnSaveWebmailIP.Click
        If MessageBox.Show("Are you sure you wish to replace the Webmail IPs?", "Please confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            xSQL("Delete from mgallowedipsTable where accountAddress=""*""", False)
            For Each tmpAllowedIP As String In txtWebmailIps.Text.Split(",")
                If tmpAllowedIP.Trim <> "" Then
                    xSQL("replace into mgallowedipstable (accountaddress,accountallowedips) values(""*"",""" & MySqlHelper.EscapeString(tmpAllowedIP.Trim) & """)", False)
                End If
            Next

        End If

    End Sub
End Class
