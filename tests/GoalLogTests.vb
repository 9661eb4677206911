' Drives the Annual Goal and Employee Log screens for three seeded people, a manager (mary), her
' report (ed) and an outsider (olga), each logged on in turn. Goal and Log save records straight
' through oEmpGoal and oEmpLog to set up a scene. Rows flattens a screen's tree into employee id
' to child titles, so assertions can compare what each role sees. The shared ids are set by
' Program at the start of each test and read by the tests and helpers that follow. Edits go
' through FrmGoalEntry, FrmLogEntry and FrmAttachmentInfo, and the results are checked in storage
' afterwards.
Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>Annual Goal and Employee Log: FrmGoalByEmployee3, FrmLogByEmployee3 and their dialogs driven through their own handlers.</summary>
Public Class GoalLogTests

    ''' <summary>Tree ids of the people Program() seeds: a manager, her report and a third employee, each with a logon.</summary>
    Private Shared mary, ed, olga As Integer

    ''' <summary>The program started with ADMIN logged on, and three people with logons.</summary>
    Private Shared Sub Program()
        ' Mary is flagged True where the other two are not, and Ed gets Mary as his MANAGER
        ' reviewer; Olga is linked to neither.
        TestProgram.Program(admin:=True)
        mary = Person("Mary", "Manager", True, False, Today) : ed = Person("Ed", "Employee", False, False, Today, "MANAGER", mary)
        olga = Person("Olga", "Other", False, False, Today)
    End Sub

    Private Shared Function Goal(ByVal emp As Integer, ByVal title As String, ByVal status As Integer, ByVal category As Integer) As Integer
        ' GoalID -1 marks a new goal; GoalAchieve 1 of GoalTarget 4 matches the GoalPct of 25.
        Dim g As New EmpGoal.recGoal With {.GoalID = -1, .employeeTreeID = emp, .GoalTitle = title, .ReviewByDate = Today, .GoalWeight = "10",
            .GoalCategory = category, .GoalDescription = "", .GoalMeasurement = "", .GoalStatus = status, .GoalTarget = 4, .GoalAchieve = 1, .GoalPct = 25}
        Assert.True(oEmpGoal.SaveEmpGoal(g), oEmpGoal.ErrMessage)
        ' SaveEmpGoal writes the new id back into g.
        Return g.GoalID
    End Function

    Private Shared Function Log(ByVal emp As Integer, ByVal title As String, ByVal group As Integer) As Integer
        ' LogEntryID -1 marks a new entry; group is 1, 2 or 3 in these tests and decides who may
        ' see the entry.
        Dim l As New EmpLog.recLog With {.LogEntryID = -1, .EmpTreeID = emp, .EventTitle = title, .CategoryName = "1", .EventDate = Today,
            .EventText = "", .DiscussionDate = Today, .DiscussionText = "", .LastModifiedByUserID = "mary", .LastModifiedDateTime = Now,
            .CreationDate = Now, .CreationUserID = "mary", .LogStatus = 1, .LogGroup = group, .ActionPlan = "", .EmpComment = "", .MgrComment = ""}
        Assert.True(oEmpLog.SaveLog(l), oEmpLog.ErrMessage)
        Return l.LogEntryID
    End Function

    ''' <summary>The employee rows of a list tree (the header row has id -1) with the titles of their children.</summary>
    Private Shared Function Rows(ByVal tv As TreeView) As Dictionary(Of Integer, String())
        ' Rows whose EmployeeTreeID is not positive are skipped; ToDictionary throws on a repeated
        ' id, so each employee must appear once in the tree.
        Return tv.Nodes.Cast(Of MyNodeEmpName)().Where(Function(n) n.EmployeeTreeID > 0).ToDictionary(
            Function(n) CInt(n.EmployeeTreeID),
            Function(n) n.Nodes.Cast(Of TreeNode)().Select(Function(c) If(TypeOf c Is MyGoalNodeList, CType(c, MyGoalNodeList).Title, CType(c, MyLogNodeList).Title)).ToArray())
    End Function

    <Fact>
    Public Sub GoalListsShowWhatEachRoleMaySee()
        Program()
        ' Ed's goal has status 2 and category 2; Olga's and Mary's have status 1 and category 1.
        Goal(ed, "Close in 5 days", 2, 2) : Goal(olga, "Learn the ledger", 1, 1) : Goal(mary, "Coach the team", 1, 1)
        LogOn("mary")
        Using f As New FrmGoalByEmployee3
            f.Show()
            ' Mary's own list shows only her own goal.
            Assert.Equal({"Coach the team"}, f.lvList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            f.btnSub.PerformClick()
            ' Subordinate Goal lists only Ed, her report.
            Assert.Equal({"Close in 5 days"}, Rows(f.tv)(ed))
            Assert.Equal(1, Rows(f.tv).Count)
            ' With filter index 1, Ed's row stays but is empty, since his only goal has status 2.
            f.cboGoalStatus.SelectedIndex = 1
            Assert.Empty(Rows(f.tv)(ed))
            f.cboGoalStatus.SelectedIndex = 0
            f.btnOther.PerformClick()
            ' Other lists only Olga, who is neither Mary herself nor her report.
            Assert.Equal({olga}, Rows(f.tv).Keys)
            f.btnALL.PerformClick()
            Assert.Equal({mary, ed, olga}, Rows(f.tv).Keys)
        End Using
        LogOn("ed")
        Using f As New FrmGoalByEmployee3
            f.Show()
            Assert.False(f.btnSub.Visible)
            f.btnOther.PerformClick()
            ' Ed sees everyone but himself; the keys are sorted because the order is not asserted
            ' here.
            Assert.Equal({mary, olga}, Rows(f.tv).Keys.OrderBy(Function(k) k))
        End Using
        ' an admin who is not a manager keeps the all-employee tree when a filter changes
        LogOn("ADMIN")
        Using f As New FrmGoalByEmployee3
            f.Show()
            Assert.Equal("ALL EMPLOYEE", f.btnMy.Text)
            f.cboGoalStatus.SelectedIndex = 2
            Assert.Equal({"Close in 5 days"}, Rows(f.tv)(ed))
            ' All three rows stay under the status filter; Olga's is empty because her goal has
            ' status 1.
            Assert.Empty(Rows(f.tv)(olga))
            Assert.Equal(3, Rows(f.tv).Count)
        End Using
    End Sub

    <Fact>
    Public Sub GoalAddedAndEditedReopensWithWhatWasSaved()
        Program()
        LogOn("mary")
        Using f As New FrmGoalByEmployee3
            f.Show()
            ' Saving an empty entry is refused with the category message, answered OK; the entry
            ' is then filled in and saved.
            Dim seen = Driving(Sub() f.NewGoal.PerformClick(),
                Sub(g) CType(g, FrmGoalEntry).btnSave.PerformClick(), Press("OK"),
                Sub(g)
                    Dim e = CType(g, FrmGoalEntry)
                    ' A target of 4 with 3 achieved gives the 75 percent read back from NumPct on
                    ' reopening.
                    e.txtTitle.Text = "Coach the team" : e.cboCategory.SelectedValue = 2 : e.numGoalWeight.Value = 20
                    e.NumTarget.Text = "4" : e.NumAchieve.Text = "3" : e.txtDescription.Text = "Weekly one-to-ones"
                    e.btnSave.PerformClick()
                End Sub)
            Assert.Equal("Please choose one of available categories from the list.", seen(1))
            Assert.Equal("Coach the team", f.lvList.SelectedItems(0).Text)
            Dim reopened = ""
            Driving(Sub() f.EditGoal.PerformClick(),
                Sub(g)
                    Dim e = CType(g, FrmGoalEntry)
                    reopened = e.cboCategory.SelectedValue & "|" & e.NumPct.Text & "|" & e.txtDescription.Text
                    ' Status 2 and 4 of 4 achieved give the 100 percent stored below.
                    e.cboStatus.SelectedValue = 2 : e.NumAchieve.Text = "4"
                    e.btnSave.PerformClick()
                End Sub)
            Assert.Equal("2|75|Weekly one-to-ones", reopened)
            ' a report's goal, added from the tree's menu, is shown under her in Subordinate Goal
            f.btnSub.PerformClick()
            ' Ed's row is selected so the tree's menu adds the goal for him.
            f.tv.SelectedNode = f.tv.Nodes.Cast(Of MyNodeEmpName)().First(Function(n) n.EmployeeTreeID = ed)
            Driving(Sub() f.AddNewGoalToolStripMenuItem.PerformClick(),
                Sub(g)
                    Dim e = CType(g, FrmGoalEntry)
                    e.txtTitle.Text = "Close in 5 days" : e.cboCategory.SelectedValue = 1 : e.btnSave.PerformClick()
                End Sub)
            ' Adding from the tree keeps the list on Subordinate.
            Assert.True(f.btnSub.Pushed)
            Assert.Equal({"Close in 5 days"}, Rows(f.tv)(ed))
        End Using
        Dim t As DataTable = Nothing
        Assert.True(oEmpGoal.GetGoalList(mary, t))
        Assert.Equal({"Coach the team|2|2|100"}, t.Rows.Cast(Of DataRow)().Select(Function(r) r("GoalTitle") & "|" & r("GoalCategory") & "|" & r("GoalStatus") & "|" & r("GoalPct")))
    End Sub

    <Fact>
    Public Sub GoalDeletedFromTheTreeIsGone()
        Program()
        Dim id = Goal(ed, "Close in 5 days", 1, 1)
        LogOn("mary")
        Using f As New FrmGoalByEmployee3
            f.Show()
            f.btnSub.PerformClick()
            Dim row = f.tv.Nodes.Cast(Of MyNodeEmpName)().First(Function(n) n.EmployeeTreeID = ed)
            ' The row is expanded so its goal node can be selected.
            row.Expand()
            f.tv.SelectedNode = row.Nodes(0)
            Dim seen = Driving(Sub() f.RemoveGoal.PerformClick(), Press("Yes"))
            Assert.StartsWith("Are you sure want to delete the goal Titled 'Close in 5 days'", seen(0))
            Assert.Empty(Rows(f.tv)(ed))
            ' deleted from the All list, the list stays All
            Goal(ed, "Call back in a day", 1, 1)
            f.btnALL.PerformClick()
            row = f.tv.Nodes.Cast(Of MyNodeEmpName)().First(Function(n) n.EmployeeTreeID = ed)
            row.Expand()
            f.tv.SelectedNode = row.Nodes(0)
            Driving(Sub() f.RemoveGoal.PerformClick(), Press("Yes"))
            Assert.True(f.btnALL.Pushed)
            Assert.Empty(Rows(f.tv)(ed))
        End Using
        Dim t As DataTable = Nothing
        ' GetEmpGoal still succeeds for the deleted id, returning no rows.
        Assert.True(oEmpGoal.GetEmpGoal(id, t))
        Assert.Equal(0, t.Rows.Count)
    End Sub

    <Fact>
    Public Sub LogListsKeepConfidentialEntriesFromThoseWhoMayNotSee()
        Program()
        ' One entry in each group: 1, 2 and 3.
        Log(ed, "Open to all", 1) : Log(ed, "Between us", 2) : Log(ed, "Manager only", 3)
        LogOn("mary")
        Using f As New FrmLogByEmployee3
            f.Show()
            f.btnSub.PerformClick()
            ' In Subordinate view Mary sees all three of her report's entries, but under All only
            ' the group 1 entry.
            Assert.Equal({"Open to all", "Between us", "Manager only"}, Rows(f.tv)(ed))
            f.btnALL.PerformClick()
            Assert.Equal({"Open to all"}, Rows(f.tv)(ed))
        End Using
        LogOn("ed")
        Using f As New FrmLogByEmployee3
            f.Show()
            ' Ed sees his own group 1 and group 2 entries, but not the group 3 one.
            Assert.Equal({"Open to all", "Between us"}, f.lvList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        End Using
        LogOn("olga")
        Using f As New FrmLogByEmployee3
            f.Show()
            f.btnOther.PerformClick()
            ' Olga, an outsider, sees only group 1.
            Assert.Equal({"Open to all"}, Rows(f.tv)(ed))
        End Using
        LogOn("ADMIN")
        Using f As New FrmLogByEmployee3
            f.Show()
            f.cboCategory.SelectedIndex = 1
            ' With category filter index 1, ADMIN sees all three entries.
            Assert.Equal(3, Rows(f.tv)(ed).Length)
        End Using
    End Sub

    <Fact>
    Public Sub LogWithAttachmentsReopensWithWhatWasSaved()
        Program()
        ' Two temporary files serve as attachments; their contents play no part.
        Dim doc = Path.GetTempFileName(), memo = Path.GetTempFileName()
        LogOn("mary")
        Using f As New FrmLogByEmployee3
            f.Show()
            f.btnSub.PerformClick()
            f.tv.SelectedNode = f.tv.Nodes.Cast(Of MyNodeEmpName)().First(Function(n) n.EmployeeTreeID = ed)
            ' Returns a handler that sets an attachment's title and file and presses OK.
            Dim attach = Function(title As String, file As String) As Action(Of Form)
                             Return Sub(a)
                                        CType(a, FrmAttachmentInfo).txtTitle.Text = title : CType(a, FrmAttachmentInfo).txtSrc.Text = file
                                        CType(a, FrmAttachmentInfo).btnOK.PerformClick()
                                    End Sub
                         End Function
            ' The first handler keeps the log entry form in entry, because the later handlers are
            ' given other forms.
            Dim entry As FrmLogEntry = Nothing
            Dim addFile = Sub(x As Form)
                              entry.TabControl1.SelectedIndex = 1
                              entry.btnAdd.PerformClick()
                          End Sub
            ' Windows in turn: the log form saved empty (0), the category message (1), the log
            ' form adding a file (2), an untitled attachment (3), its refusal (4), the titled
            ' retry, a second file, then the filled-in save.
            Dim seen = Driving(Sub() f.AddNewLogToolStripMenuItem.PerformClick(),
                Sub(l)
                    entry = CType(l, FrmLogEntry)
                    entry.btnSave.PerformClick()
                End Sub, Press("OK"),
                addFile, attach("", doc), Press("OK"), attach("Call notes", doc), addFile, attach("Memo", memo),
                Sub(x)
                    entry.txtTitle.Text = "Client praise" : entry.cboCategory.SelectedValue = 2 : entry.cboConfidential.SelectedValue = 3
                    entry.cboStatus.SelectedValue = 1 : entry.txtEvent.Text = "Thanked by the client" : entry.txtMgrComment.Text = "Well done"
                    entry.btnSave.PerformClick()
                End Sub)
            Assert.Equal("Please choose one of available categories from the list in General Tab.", seen(1))
            Assert.Equal("Attachment title must be filled.", seen(4))
            Assert.Equal({"Client praise"}, Rows(f.tv)(ed))

            ' reopen: everything is back; rename one attachment, unattach the other
            Dim row = f.tv.Nodes.Cast(Of MyNodeEmpName)().First(Function(n) n.EmployeeTreeID = ed)
            row.Expand()
            f.tv.SelectedNode = row.Nodes(0)
            Dim reopened As String() = Nothing
            Driving(Sub() f.EditLog.PerformClick(),
                Sub(l)
                    entry = CType(l, FrmLogEntry)
                    reopened = {entry.txtTitle.Text, CStr(entry.cboCategory.SelectedValue), CStr(entry.cboConfidential.SelectedValue), entry.txtEvent.Text,
                                entry.txtMgrComment.Text, String.Join(",", entry.dgAttach.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))}
                    entry.TabControl1.SelectedIndex = 1
                    entry.dgAttach.CurrentCell = entry.dgAttach.Rows(0).Cells(1)
                    ' Edit Info opens the attachment dialog, where the first attachment is
                    ' renamed.
                    entry.btnEditInfo.PerformClick()
                End Sub, attach("Call notes (12 Dec)", doc),
                Sub(x)
                    entry.dgAttach.CurrentCell = entry.dgAttach.Rows(1).Cells(1)
                    ' Unattaching the second row asks for confirmation, answered Yes.
                    entry.btnUnattach.PerformClick()
                End Sub, Press("Yes"), Sub(x) entry.btnSave.PerformClick())
            Assert.Equal({"Client praise", "2", "3", "Thanked by the client", "Well done", "Call notes,Memo"}, reopened)
        End Using
        Dim logs As DataTable = Nothing, files As DataTable = Nothing
        Assert.True(oEmpLog.GetListLog(ed, logs))
        Assert.True(oEmpLog.GetListAttachments(CInt(logs.Rows(0)("LogEntryID")), files))
        ' Only the renamed attachment remains, with its original path.
        Assert.Equal({"Call notes (12 Dec)|" & doc}, files.Rows.Cast(Of DataRow)().Select(Function(r) r("AttachmentTitle") & "|" & r("AttachmentPath")))
        ' Unattaching removes only the link; the file stays on disk.
        Assert.True(File.Exists(memo))
    End Sub

    <Fact>
    Public Sub ClosedLogOpensReadOnlyAndDeletedLogIsGone()
        Program()
        Dim id = Log(ed, "Late report", 1)
        Dim rec As EmpLog.recLog
        Assert.True(oEmpLog.GetLog(id, rec))
        ' Status 2 is saved directly, the closed state that the form below opens read-only.
        rec.LogStatus = 2
        Assert.True(oEmpLog.SaveLog(rec))
        LogOn("ed")
        Using f As New FrmLogByEmployee3
            f.Show()
            ' Ed's own list holds this single entry, which is selected for editing.
            f.lvList.Items(0).Selected = True
            Dim canSave = True
            Driving(Sub() f.EditLog.PerformClick(),
                    Sub(l)
                        canSave = CType(l, FrmLogEntry).btnSave.Enabled
                        l.Close()
                    End Sub)
            ' Save is disabled on the reopened closed entry.
            Assert.False(canSave)
            Assert.StartsWith("Are you sure want to delete the log Titled 'Late report'", Driving(Sub() f.RemoveLog.PerformClick(), Press("Yes"))(0))
            ' After the delete, the list is empty.
            Assert.Equal(0, f.lvList.Items.Count)
        End Using
        Dim logs As DataTable = Nothing
        Assert.True(oEmpLog.GetListLog(ed, logs))
        Assert.Equal(0, logs.Rows.Count)
    End Sub

End Class
