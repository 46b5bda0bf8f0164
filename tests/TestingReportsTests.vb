''' <summary>
''' The Testing/Reports tab: Test through MGCheck and the reports.
''' </summary>
Public Class TestingReportsTests
    ''' <summary>
    ''' Enabled defaults to 'y', so a rule is active unless a test passes 'n'.
    ''' </summary>
    Private Shared Sub AddRule(ByVal sender As String, ByVal recipient As String, Optional ByVal enabled As String = "y")
        Sql("insert into mgrulestable (FromEmail,ToEmail,Enabled) values (@p0,@p1,@p2)", sender, recipient, enabled)
    End Sub

    ''' <summary>
    ''' What Test says for the sender and recipients typed into the Testing boxes.
    ''' </summary>
    Private Shared Function Test(ByVal f As frmMain, ByVal sender As String, ByVal recipients As String) As List(Of String)
        ' Switches to the Testing tab before its boxes are filled.
        f.TabControl1.SelectedTab = f.TabPage2
        f.txtFromEmailTest.Text = sender
        f.txtToEmailTest.Text = recipients
        Return Answering(AddressOf f.BtnSendTestMail.PerformClick)
    End Function

    ''' <summary>
    ''' The refused recipients follow this header on the next line.
    ''' </summary>
    Private Const Refused As String = "The following recipients cannot be emailed:" & vbCrLf

    <Fact>
    Public Sub TestAllowsARuledRecipientAndListsTheRefusedOnes()
        Using f = Connected()
            AddRule("alice@example.com", "dave@other.net")
            ' The recipient box has spaces around entries and an empty entry; the expected text
            ' shows entries trimmed, empty ones skipped, and the refused ones joined by a comma
            ' and a space in the order typed.
            Assert.Equal({Refused & "eve@other.net, zoe@other.net"}, Test(f, "alice@example.com", " dave@other.net ,eve@other.net,, zoe@other.net"))
            ' When every recipient is allowed, a separate message appears instead of an empty
            ' list.
            Assert.Equal({"All recipients can be emailed."}, Test(f, "alice@example.com", "dave@other.net"))
        End Using
    End Sub

    <Fact>
    Public Sub TestHonoursDomainAndAnyAddressRulesButNotDisabledOnes()
        Using f = Connected()
            AddRule("alice@example.com", "*@partner.com")
            AddRule("alice@example.com", "dave@other.net", "n")
            AddRule("bob@example.com", "*@*")
            ' A *@domain rule covers any user at that domain, a rule with Enabled 'n' is ignored,
            ' and *@* covers every recipient, but only for its own sender.
            Assert.Equal({Refused & "dave@other.net"}, Test(f, "alice@example.com", "x@partner.com,dave@other.net"))
            Assert.Equal({"All recipients can be emailed."}, Test(f, "bob@example.com", "x@partner.com,dave@other.net"))
        End Using
    End Sub

    <Fact>
    Public Sub TestAllowsLocalDomainsOnlyOnceTheBoxIsSaved()
        Using f = Connected()
            ' Before the local-domains box is saved, an address at a local domain is refused like
            ' any other.
            Assert.Equal({Refused & "bob@example.com"}, Test(f, "alice@example.com", "bob@example.com"))
            f.TabControl1.SelectedTab = f.TabPage1
            f.lstFromEmail.SelectedItem = "alice@example.com"
            f.chkAllowException.Checked = True
            Answering(AddressOf f.BtnSaveFromEmailAddress.PerformClick)
            ' Once the box is saved, both addresses listed as senders pass even though they are at
            ' different domains, and only the outside address is refused.
            Assert.Equal({Refused & "x@other.net"}, Test(f, "alice@example.com", "bob@example.com,carol@example.org,x@other.net"))
        End Using
    End Sub

    <Fact>
    Public Sub TestDoesNothingWithAnEmptyBox()
        Using f = Connected()
            ' An empty sender box, or a recipient box holding only a space, opens no box at all.
            Assert.Empty(Test(f, "", "bob@example.com"))
            Assert.Empty(Test(f, "alice@example.com", " "))
        End Using
    End Sub

    ''' <summary>
    ''' Chooses an Action, from none, as a user picks it from the combo.
    ''' </summary>
    Private Shared Function Choose(ByVal f As frmMain, ByVal action As String, ParamArray steps() As Object) As List(Of String)
        ' Resetting to -1 first makes the next selection a change even when the same action is
        ' chosen again, so its handler runs each time.
        f.comboAction.SelectedIndex = -1
        Return Answering(Sub() f.comboAction.SelectedItem = action, steps)
    End Function

    Private Shared Function Shown(ByVal f As frmMain) As Integer
        ' Counts the rows of the table the last action bound to the grid.
        Return CType(f.DataGridView1.DataSource, DataTable).Rows.Count
    End Function

    Private Shared Sub AddViolations()
        ' Three violations for one sender at different times, two inside the range the tests later
        ' choose and one after it.
        For Each eventTime In {"2026-01-05 10:00:00", "2026-01-20 10:00:00", "2026-03-01 10:00:00"}
            Sql("insert into mgviolationstable (FromEmail,ToEmail,EventTime) values (@p0,@p1,@p2)", "alice@example.com", "x@other.net", eventTime)
        Next
    End Sub

    <Fact>
    Public Sub ReportsShowAllowedIPsRulesAndTheViolationsBetweenTheDates()
        Using f = Connected()
            Sql("insert into mgallowedipstable (accountaddress,accountallowedips) values (@p0,@p1)", "alice@example.com", "10.0.0.1")
            AddRule("alice@example.com", "*@*")
            AddRule("bob@example.com", "*@*")
            AddViolations()
            Choose(f, "Show Allowed IPs")
            Assert.Equal(1, Shown(f))
            Choose(f, "Show All Rules")
            ' Both rules appear although they belong to different senders.
            Assert.Equal(2, Shown(f))
            ' The end date's events count though they come after its midnight.
            f.dtpStartDate.Value = #1/1/2026#
            f.dtpEndDate.Value = #1/20/2026#
            Choose(f, "Show Violations")
            Assert.Equal(2, Shown(f))
        End Using
    End Sub

    <Fact>
    Public Sub PurgeDeletesTheViolationsBetweenTheDatesAfterYesOnly()
        Using f = Connected()
            AddViolations()
            f.dtpStartDate.Value = #2/1/2026#
            f.dtpEndDate.Value = #1/1/2026#
            ' An end date before the start date is refused with a single message before any
            ' question is asked.
            Assert.Equal({"End Date value has to be greater than Start Date value"}, Choose(f, "Purge Violations"))
            f.dtpStartDate.Value = #1/1/2026#
            f.dtpEndDate.Value = #1/20/2026#
            ' Answering No to the confirmation deletes nothing.
            Choose(f, "Purge Violations", DialogResult.No)
            Assert.Equal(3L, Sql("select count(*) from mgviolationstable"))
            Assert.Equal("Violation entries deleted.", Choose(f, "Purge Violations").Last)
            ' Only the violation after the range remains, and the scalar returns its EventTime as
            ' a date value.
            Assert.Equal(#3/1/2026 10:00:00 AM#, Sql("select EventTime from mgviolationstable"))
        End Using
    End Sub
End Class
