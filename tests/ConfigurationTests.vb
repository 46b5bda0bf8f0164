''' <summary>
''' The Configuration tab: Save / Test, senders, rules and webmail IPs.
''' </summary>
Public Class ConfigurationTests
    <Fact>
    Public Sub SaveTestCreatesTheTablesSavesTheServerAndListsTheSenders()
        Using f = Connected()
            Assert.Equal("Connection Status : Connected!", f.lblConnectionStatus.Text)
            ' Connected drops all four mg tables and deletes dbConnections.txt first, and answers
            ' Yes to every offer to create a table, so a count of four shows that Save / Test
            ' created each of them.
            Assert.Equal(4L, Sql("select count(*) from information_schema.tables where table_schema='hmailserver' and table_name like 'mg%'"))
            Assert.Equal({"alice@example.com", "bob@example.com", "carol@example.org"}, f.lstFromEmail.Items.Cast(Of String))
            Assert.Equal(File.ReadAllText("MailGuard.vbs"), f.TextBox1.Text)
            ' The expected line can be rebuilt here because Cipher derives its key from a fixed
            ' text and uses ECB with no IV, so Enkrypt gives the same Base64 for the same password
            ' each time; the saved line ends with a newline.
            Dim saved As String = "server=127.0.0.1;user=mailguard;pwd=" & Enkrypt("mailguard") & ";db=hmailserver;" & Environment.NewLine
            Assert.Equal(saved, File.ReadAllText("dbConnections.txt"))

            ' A row whose accountaddress is '*' holds a webmail IP, which the reconnect below is
            ' expected to load into txtWebmailIps.
            Sql("insert into mgallowedipstable (accountaddress,accountallowedips) values ('*',@p0)", "10.9.9.9")
            ' With all four tables present, a second Save / Test to the same server opens no
            ' message box at all, since Connect returns the text of every box it answered.
            Assert.Empty(Connect(f, "127.0.0.1", "mailguard"))
            Assert.Equal("10.9.9.9", f.txtWebmailIps.Text)
            ' Saving the same server again must not add a second line to the file.
            Assert.Equal(saved, File.ReadAllText("dbConnections.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordLeavesTheSavedServersAndTheStatus()
        ' The file is seeded with a marker so that a failed connection can be seen to neither
        ' rewrite nor delete it.
        File.WriteAllText("dbConnections.txt", "kept")
        Using f As New frmMain
            f.Show()
            ' Only one box appears, carrying the MySQL error text, and the status label keeps its
            ' not-connected text.
            Dim texts = Connect(f, "127.0.0.1", "wrong")
            Assert.Contains("Access denied", Assert.Single(texts))
            Assert.Equal("Connection Status: Not Connected", f.lblConnectionStatus.Text)
            Assert.Equal("kept", File.ReadAllText("dbConnections.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveTestUpgradesAnOldRulesTableOrStopsWhenATableIsRefused()
        Using f = Connected()
            Sql("drop table mgrulestable")
            ' Recreates mgrulestable with only its three old columns, so Save / Test finds it in
            ' an older shape and must upgrade it while keeping the existing row.
            Sql("create table mgrulestable (RuleId int auto_increment primary key, FromEmail varchar(255), ToEmail varchar(255))")
            Sql("insert into mgrulestable (FromEmail,ToEmail) values (@p0,@p1)", "alice@example.com", "*@*")
            Dim texts = Connect(f, "127.0.0.1", "mailguard")
            Assert.Equal("The table was successfully upgraded.", texts.Last)
            ' Only one row exists, so the scalar is that row's Enabled, which the upgrade sets to
            ' 'y'.
            Assert.Equal("y", Sql("select Enabled from mgrulestable"))

            Sql("drop table mgviolationstable")
            f.lstFromEmail.Items.Clear()
            ' The single step No goes to the first box, the offer to create mgviolationstable; the
            ' sender list was emptied just before, so any refill after the refusal would show.
            texts = Connect(f, "127.0.0.1", "mailguard", DialogResult.No)
            Assert.Equal("Table `mgviolationstable` must be defined before you can use this program.", texts.Last)
            Assert.Empty(f.lstFromEmail.Items)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingASenderShowsItsIPsRulesAndLocalDomainsBox()
        Using f = Connected()
            Sql("insert into mgallowedipstable (accountaddress,accountallowedips) values (@p0,@p1)", "bob@example.com", "10.0.0.5")
            Sql("insert into mgrulestable (FromEmail,ToEmail,Remarks) values (@p0,@p1,@p2)", "bob@example.com", "*@partner.com", "partner")
            ' The insert gives one value and no column list, so mgallowlocaldomainstable has a
            ' single column, FromEmail.
            Sql("insert into mgallowlocaldomainstable values (@p0)", "bob@example.com")
            ' Setting SelectedItem raises the selection event at once, so the fields are filled
            ' before the asserts; the sender is also copied into the Testing tab's From box.
            f.lstFromEmail.SelectedItem = "bob@example.com"
            Assert.Equal("bob@example.com", f.txtFromEmail.Text)
            Assert.Equal("10.0.0.5", f.txtAllowedIPs.Text)
            Assert.Equal({"*@partner.com"}, f.lstToEmail.Items.Cast(Of String))
            Assert.True(f.chkAllowException.Checked)
            Assert.Equal("bob@example.com", f.txtFromEmailTest.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAddressReplacesTheIPsAndSetsTheLocalDomainsException()
        Using f = Connected()
            Sql("insert into mgallowedipstable (accountaddress,accountallowedips) values (@p0,@p1)", "alice@example.com", "10.0.0.9")
            f.lstFromEmail.SelectedItem = "alice@example.com"
            ' The typed list has spaces and a trailing comma; the saved rows show one row per IP,
            ' each trimmed, with the empty entry dropped and the old IP replaced.
            f.txtAllowedIPs.Text = "10.0.0.1, 10.0.0.2,"
            f.chkAllowException.Checked = True
            ' Only the confirmation appears, so no question comes before this save.
            Assert.Equal({"Changes updated successfully."}, Answering(AddressOf f.BtnSaveFromEmailAddress.PerformClick))
            Assert.Equal("10.0.0.1,10.0.0.2", Sql("select group_concat(accountallowedips order by 1) from mgallowedipstable where accountaddress=@p0", "alice@example.com"))
            Assert.Equal(1L, Sql("select count(*) from mgallowlocaldomainstable where FromEmail=@p0", "alice@example.com"))

            f.txtAllowedIPs.Text = ""
            f.chkAllowException.Checked = False
            Answering(AddressOf f.BtnSaveFromEmailAddress.PerformClick)
            ' An empty IP box leaves the two saved rows in place, while clearing the check box
            ' deletes the sender's local-domains row; counting the whole table shows no other row
            ' was left.
            Assert.Equal(2L, Sql("select count(*) from mgallowedipstable where accountaddress=@p0", "alice@example.com"))
            Assert.Equal(0L, Sql("select count(*) from mgallowlocaldomainstable"))
        End Using
    End Sub

    <Fact>
    Public Sub LoadRulesListsEnabledRulesFirstAndChoosingOneShowsIt()
        Using f = Connected()
            f.lstFromEmail.SelectedItem = "alice@example.com"
            ' Each string holds a recipient and its Enabled flag split at '|'; Remarks gets the
            ' whole string so the chosen rule can be recognised by it.
            For Each rule In {"zed@x.com|y", "amy@x.com|n", "bob@x.com|y"}
                Sql("insert into mgrulestable (FromEmail,ToEmail,Enabled,Remarks) values (@p0,@p1,@p2,@p3)", "alice@example.com", rule.Split("|"c)(0), rule.Split("|"c)(1), "why " & rule)
            Next
            f.BtnLoadRules.PerformClick()
            ' The two enabled rules come first in alphabetical order rather than the order they
            ' were inserted, followed by the disabled one.
            Assert.Equal({"bob@x.com", "zed@x.com", "amy@x.com"}, f.lstToEmail.Items.Cast(Of String))

            ' Choosing a rule shows its Enabled flag, its Remarks and a last-modified label, and
            ' copies the recipient into the Testing tab's To box.
            f.lstToEmail.SelectedItem = "amy@x.com"
            Assert.False(f.chkEnabled.Checked)
            Assert.Equal("why amy@x.com|n", f.txtRemarks.Text)
            Assert.StartsWith("Last Modified on : ", f.lblLastModified.Text)
            Assert.Equal("amy@x.com", f.txtToEmailTest.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveRuleAddsThenUpdatesTheRule()
        Using f = Connected()
            f.lstFromEmail.SelectedItem = "alice@example.com"
            f.txtToEmail.Text = "dave@other.net"
            f.txtRemarks.Text = "approved"
            Assert.Equal("Rule added successfully.", Answering(AddressOf f.BtnSaveRule.PerformClick).Last)
            Assert.Equal({"dave@other.net"}, f.lstToEmail.Items.Cast(Of String))

            ' The same sender and recipient a second time updates the existing rule instead of
            ' adding one, so the message changes and the row takes the new Remarks and Enabled
            ' 'n'.
            f.txtToEmail.Text = "dave@other.net"
            f.txtRemarks.Text = "revoked"
            f.chkEnabled.Checked = False
            Assert.Equal("Rule updated successfully.", Answering(AddressOf f.BtnSaveRule.PerformClick).Last)
            ' concat joins Remarks and Enabled with a space, so one scalar checks both columns.
            Assert.Equal("revoked n", Sql("select concat(Remarks,' ',Enabled) from mgrulestable where FromEmail=@p0 and ToEmail=@p1", "alice@example.com", "dave@other.net"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveRuleRefusesABadRuleAMissingReasonOrNoSender()
        Using f = Connected()
            f.txtToEmail.Text = "dave@other.net"
            f.txtRemarks.Text = "approved"
            ' No sender is chosen yet, so the sender check comes before the format and reason
            ' checks and only its message appears.
            Assert.Equal({"Please select a FromEmail address first"}, Answering(AddressOf f.BtnSaveRule.PerformClick))
            f.lstFromEmail.SelectedItem = "alice@example.com"
            ' The three values lack the @, the user part and the domain in turn; each gets the
            ' same format message.
            For Each bad In {"dave", "@other.net", "dave@"}
                f.txtToEmail.Text = bad
                Assert.Equal({"A rule must be in the format User@Domain / *@domain / *@*"}, Answering(AddressOf f.BtnSaveRule.PerformClick))
            Next
            f.txtToEmail.Text = "*@*"
            ' A single space counts as no reason, so the reason is trimmed before it is checked,
            ' while *@* passes the format check.
            f.txtRemarks.Text = " "
            Assert.Equal({"Please enter the reason/approval for saving this rule."}, Answering(AddressOf f.BtnSaveRule.PerformClick))
            ' None of the refused saves wrote a row.
            Assert.Equal(0L, Sql("select count(*) from mgrulestable"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveApplyReplacesTheWebmailIPsOnlyAfterYes()
        Using f = Connected()
            Sql("insert into mgallowedipstable (accountaddress,accountallowedips) values ('*',@p0)", "10.9.9.9")
            f.txtWebmailIps.Text = "10.1.1.1, 10.1.1.2"
            ' The first box is the confirmation, and answering No leaves the old '*' row
            ' untouched.
            Answering(AddressOf f.BtnSaveWebmailIP.PerformClick, DialogResult.No)
            Assert.Equal("10.9.9.9", Sql("select group_concat(accountallowedips) from mgallowedipstable where accountaddress='*'"))
            Answering(AddressOf f.BtnSaveWebmailIP.PerformClick)
            ' With the default Yes, the old row is replaced by one row for each typed IP, trimmed.
            Assert.Equal("10.1.1.1,10.1.1.2", Sql("select group_concat(accountallowedips order by 1) from mgallowedipstable where accountaddress='*'"))
        End Using
    End Sub
End Class
