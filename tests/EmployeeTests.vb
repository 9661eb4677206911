' Drives Employee Setup as a user would: the FrmEmployeeList tree and the dialogs it opens, each
' through its own buttons and menu items. Driving runs an action and then hands each window that
' appears, in order, to the next handler. It returns one text per window handled, so seen(1) is
' the second window, usually a message answered by Press. Staff saves employees straight through
' oEmp to set up a scene. Find searches the whole tree by displayed text, and the assertions check
' both the tree and storage, through oEmp, UserAuthorization or a freshly opened form.
Imports CompPerformanceReview
Imports PerformanceReview
Imports Crownwood.DotNetMagic.Controls

''' <summary>Employee Setup: FrmEmployeeList and its dialogs driven through their own handlers.</summary>
Public Class EmployeeTests

    ''' <summary>
    ''' Returns a handler that types name into the group dialog and presses OK.
    ''' </summary>
    Private Shared Function NewGroup(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, FrmMstGroup).txtGroup.Text = name
                   CType(f, FrmMstGroup).btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Searches depth-first and returns the first node whose text matches exactly, or Nothing if no
    ''' node matches.
    ''' </summary>
    Private Shared Function Find(ByVal nodes As TreeNodeCollection, ByVal text As String) As Node
        For Each n As Node In nodes
            If n.Text = text Then Return n
            Dim c = Find(n.Nodes, text)
            If c IsNot Nothing Then Return c
        Next
        Return Nothing
    End Function

    ''' <summary>An employee saved the way FrmEmployee saves one (no logon), in group pNode; returns its tree id.</summary>
    Private Shared Function Staff(ByVal id As String, ByVal last As String, ByVal pNode As Integer) As Integer
        Dim tree As New Employee.RecEmpTree With {.EmployeeTreeId = -1, .EmployeeID = id, .FirstName = "Sam", .LastName = last,
            .Email = "", .DateOfBirth = #1/1/1990#, .Gender = True, .PNodeID = pNode, .NodeType = "Employee"}
        Dim add As New Employee.RecEmpAdd With {.ReviewForm = 24, .JobTitle = "Clerk", .JobCode = "", .SalaryGrade = "", .SalaryCur = "",
            .PayFreq = "", .taxstatus = "", .department = "", .division = "", .LastReviewDate = #1/1/1900#, .NextReviewDate = Today,
            .UDF1 = "", .UDF2 = "", .UDF3 = "", .UDF4 = "", .ReviewerTitle = ""}
        ' SaveEmployee writes the new tree id back into tree, which is returned below.
        Assert.True(oEmp.SaveEmployee(tree, add, oDoc.TblReviewer.Clone), oEmp.ErrMessage)
        Return tree.EmployeeTreeId
    End Function

    ''' <summary>Fills FrmEmployee's General and Logon Info tabs and presses OK.</summary>
    Private Shared Function Fill(ByVal id As String, ByVal last As String, ByVal user As String, Optional ByVal admin As Boolean = False) As Action(Of Form)
        ' Returns a handler for FrmEmployee that fills in the employee and a logon with password
        ' pw1 and sets Manager on; the first entry of the form list is chosen.
        Return Sub(f)
                   Dim e = CType(f, FrmEmployee)
                   e.txtID.Text = id : e.txtFirstName.Text = "Mary" : e.txtLastName.Text = last : e.txtJobTitle.Text = "Team Lead"
                   e.cboFormName.SelectedIndex = 0
                   e.txtUserID.Text = user : e.txtPassword.Text = "pw1" : e.cbAdmin.Checked = admin : e.cbManager.Checked = True
                   e.btnOK.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub GroupsAreAddedRenamedRemovedAndReactivatedInTheTree()
        Program(admin:=True)
        Using f As New FrmEmployeeList
            f.Show()
            ' With nothing selected, the new group still goes under the root, as the assertion on
            ' Nodes(0) shows.
            f.tvEmp.SelectedNode = Nothing
            Driving(Sub() f.ToolStripBtnNewGroup.PerformClick(), NewGroup("Sales"))
            f.tvEmp.SelectedNode = f.tvEmp.Nodes(0)
            Driving(Sub() f.AddGroupToolStripMenuItem1.PerformClick(), NewGroup("Support"))
            f.tvEmp.SelectedNode = f.tvEmp.Nodes(0)
            ' Group names are compared without regard to case, so sales is refused; index 1 is the
            ' message answered by Press("OK").
            Assert.Contains("Group already exist", Driving(Sub() f.ToolStripBtnNewGroup.PerformClick(), NewGroup("sales"), Press("OK"))(1))
            Assert.Equal({"Sales", "Support"}, f.tvEmp.Nodes(0).Nodes.Cast(Of Node)().Select(Function(n) n.Text))

            ' rename: a name in use is refused, then a free one is taken
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Support")
            ' Three windows in turn: the group dialog given a taken name, the refusal message,
            ' then the dialog again with a free name.
            Dim seen = Driving(Sub() f.EditGroupMenuItem.PerformClick(), NewGroup("SALES"), Press("OK"), NewGroup("Service"))
            Assert.Equal("Group already exist ...!", seen(1))
            Assert.NotNull(Find(f.tvEmp.Nodes, "Service"))

            ' remove the empty group, see it under ALL, reactivate it
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Service")
            ' Deleting a group opens the group dialog, and OK confirms it.
            Driving(Sub() f.DeleteGroupToolStripMenuItem.PerformClick(), Sub(g) CType(g, FrmMstGroup).btnOK.PerformClick())
            Assert.Null(Find(f.tvEmp.Nodes, "Service"))
            ' Filter index 1 also lists deleted records, each shown red with a [DELETED] suffix.
            f.cboStsRec.SelectedIndex = 1
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Service [DELETED]")
            Assert.Equal(Drawing.Color.Red, f.tvEmp.SelectedNode.ForeColor)
            f.ReactivateGroupToolStripMenuItem.PerformClick()
            f.cboStsRec.SelectedIndex = 0
            Assert.NotNull(Find(f.tvEmp.Nodes, "Service"))
        End Using
    End Sub

    <Fact>
    Public Sub NewManagerWithReviewersAndRightsIsSavedAndCanLogOn()
        Program(admin:=True)
        Assert.True(oEmp.AddGroup("Sales", 1))
        Dim sales = oEmp.GetGroupID("Sales")
        ' Boss is placed under the root, and Ann and Bee under Sales.
        Dim boss = Staff("B-1", "Boss", 1), ann = Staff("S-1", "Ant", sales), bob = Staff("S-2", "Bee", sales)
        Using f As New FrmEmployeeList
            f.Show()
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Sales")
            ' The first OK, with no last name, is refused; then the last name is set, Boss is
            ' added as manager, Ann and Bee are ticked as reviewees, and a final OK saves, giving
            ' seven windows handled.
            Dim seen = Driving(Sub() f.NewToolStripButton.PerformClick(),
                Fill("M-1", "", "mary"), Press("OK"),
                Sub(e)
                    CType(e, FrmEmployee).txtLastName.Text = "Major"
                    CType(e, FrmEmployee).btnSelEmployee.PerformClick()
                End Sub,
                Sub(r)
                    Dim rv = CType(r, FrmMstEmployeeReviewer)
                    ' Employees are listed as "Last, First".
                    rv.cboEmployee.SelectedIndex = rv.cboEmployee.FindStringExact("Boss, Sam") : rv.btnAddManager.PerformClick() : rv.btnOK.PerformClick()
                End Sub,
                Sub(e) CType(e, FrmEmployee).BtnListWhoReportToMe.PerformClick(),
                Sub(r)
                    Find(CType(r, FrmRevieweeList).tv.Nodes, "Ant, Sam").Checked = True
                    Find(CType(r, FrmRevieweeList).tv.Nodes, "Bee, Sam").Checked = True
                    CType(r, FrmRevieweeList).btnSaveList.PerformClick()
                End Sub,
                Sub(e) CType(e, FrmEmployee).btnOK.PerformClick())
            Assert.Equal("Last Name must be filled in GENERAL TAB.", seen(1))
            Assert.Equal(7, seen.Count)
            Dim node = Find(f.tvEmp.Nodes, "Major, Mary")
            Assert.Same(Find(f.tvEmp.Nodes, "Sales"), node.Parent)
            Dim mary = CInt(node.Tag)
            ' isManager(manager, employee) holds for both ticked reviewees, but not for the
            ' employee chosen as Mary's own reviewer.
            Assert.True(oEmp.isManager(mary, ann) AndAlso oEmp.isManager(mary, bob) AndAlso Not oEmp.isManager(mary, boss))
            Dim reviewers As DataTable = Nothing
            Assert.True(oEmp.GetReviewerTable(mary, reviewers))
            ' Mary's own reviewer list holds only Boss.
            Assert.Equal({boss}, reviewers.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("employeeTreeID"))))

            Dim user As New UserAuthorization(gstrDBConfig, gstrDBEmpTree, gstrDBEmpPR)
            Assert.True(user.Logon("mary", "pw1"), user.errMsg)
            Assert.True(user.isManager)
            ' Fill leaves Admin unticked unless admin is passed.
            Assert.False(user.isAdmin)
            Assert.Equal("Major, Mary", user.UserName)
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateEmployeeIdAndUserIdAreRefused()
        Program(admin:=True)
        Using f As New FrmEmployeeList
            f.Show()
            Driving(Sub() f.NewToolStripButton.PerformClick(), Fill("M-1", "Major", "mary"))
            ' The same employee ID is refused first; then, with a new ID, user ID MARY collides
            ' with mary regardless of case; the form is then cancelled.
            Dim seen = Driving(Sub() f.NewToolStripButton.PerformClick(), Fill("M-1", "Minor", "max"), Press("OK"),
                               Fill("M-2", "Minor", "MARY"), Press("OK"), Sub(e) CType(e, FrmEmployee).btnCancel.PerformClick())
            Assert.Equal("Employee ID is already exist.", seen(1))
            Assert.StartsWith("User ID has already exist.", seen(3))
            ' Cancelling after the refusals saves nothing.
            Assert.Null(Find(f.tvEmp.Nodes, "Minor, Mary"))
        End Using
    End Sub

    <Fact>
    Public Sub EmployeeEditedByDoubleClickReopensWithWhatWasSaved()
        Program(admin:=True)
        Using f As New FrmEmployeeList
            f.Show()
            Driving(Sub() f.NewToolStripButton.PerformClick(), Fill("M-1", "Major", "mary", admin:=True))
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Major, Mary")
            ' OnDoubleClick is protected on Control, so reflection raises the tree's double-click
            ' as the mouse would.
            Dim dbl = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Driving(Sub() dbl.Invoke(f.tvEmp, {EventArgs.Empty}),
                    Sub(e)
                        Dim fe = CType(e, FrmEmployee)
                        Assert.Equal("Team Lead", fe.txtJobTitle.Text)
                        Assert.True(fe.cbAdmin.Checked AndAlso fe.cbManager.Checked)
                        fe.txtFirstName.Text = "Maria" : fe.txtDepartment.Text = "Sales" : fe.cbManager.Checked = False
                        fe.btnOK.PerformClick()
                    End Sub)
            Assert.NotNull(Find(f.tvEmp.Nodes, "Major, Maria"))
            ' A separate FrmEmployee in EDIT mode loads the employee from storage, showing the
            ' values were saved and not only displayed.
            Dim again As New FrmEmployee With {.Method = "EDIT", .EmployeeTreeID = CInt(Find(f.tvEmp.Nodes, "Major, Maria").Tag), .GroupID = 1}
            again.Show()
            Assert.Equal("Sales", again.txtDepartment.Text)
            Assert.Equal("mary", again.txtUserID.Text)
            Assert.False(again.cbManager.Checked)
            again.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeletedEmployeeLeavesTheTreeAndShowsRedUnderAll()
        Program(admin:=True)
        Dim ann = Staff("S-1", "Ant", 1)
        Using f As New FrmEmployeeList
            f.Show()
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Ant, Sam")
            ' Press("Yes") answers the delete confirmation.
            Driving(Sub() f.DeleteEmployeeToolStripMenuItem.PerformClick(), Press("Yes"))
            Assert.Null(Find(f.tvEmp.Nodes, "Ant, Sam"))
            f.cboStsRec.SelectedIndex = 1
            Assert.Equal(Drawing.Color.Red, Find(f.tvEmp.Nodes, "Ant, Sam [DELETED]").ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub EvaluationShowsItsMessageInsteadOfMoving()
        Program(admin:=True)
        Assert.True(oEmp.AddGroup("Sales", 1))
        Dim ann = Staff("S-1", "Ant", 1)
        Using f As New FrmEmployeeList
            f.Show()
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Ant, Sam")
            ' Cut opens frmEvalMsgBox instead of moving the node; the list entry is that form's
            ' name.
            Assert.Equal({"frmEvalMsgBox"}, Driving(Sub() f.employeeCut.PerformClick(), Sub(m) m.Close()))
            f.tvEmp.SelectedNode = Find(f.tvEmp.Nodes, "Sales")
            Assert.Equal({"frmEvalMsgBox"}, Driving(Sub() f.GroupPaste.PerformClick(), Sub(m) m.Close()))
            ' a drag: nothing while it runs, the notice once the node is dropped
            Dim query = GetType(FrmEmployeeList).GetMethod("tvEmp_QueryContinueDrag", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Equal({"frmEvalMsgBox"}, Driving(Sub()
                                                        ' Two Continue states and then Drop; the notice
                                                        ' appears once, on the drop.
                                                        For Each a In {DragAction.Continue, DragAction.Continue, DragAction.Drop}
                                                            query.Invoke(f, {f.tvEmp, New QueryContinueDragEventArgs(0, False, a)})
                                                        Next
                                                        Application.DoEvents()
                                                    End Sub, Sub(m) m.Close()))
            ' After the refused cut, paste and drag, the employee is still directly under the
            ' root.
            Assert.Same(f.tvEmp.Nodes(0), Find(f.tvEmp.Nodes, "Ant, Sam").Parent)
        End Using
        ' the move the full version makes, and the rule it rests on
        Assert.True(oEmp.ChangeParentNode(ann, oEmp.GetGroupID("Sales")), oEmp.ErrMessage)
        ' Moving to the parent the node already has is refused, and the reason ends ErrMessage.
        Assert.False(oEmp.ChangeParentNode(ann, oEmp.GetGroupID("Sales")))
        Assert.EndsWith("Destination is same with current ...!", oEmp.ErrMessage)
    End Sub

    <Fact>
    Public Sub BusinessIsRenamedAtTheRoot()
        Program(admin:=True)
        Using f As New FrmEmployeeList
            f.Show()
            f.tvEmp.SelectedNode = f.tvEmp.Nodes(0)
            Driving(Sub() f.RenameToolStripMenuItem.PerformClick(),
                    Sub(b)
                        ' The rename dialog is driven through its first text box and its accept
                        ' button; the apostrophe checks that the name is stored and read back
                        ' unchanged.
                        b.Controls.OfType(Of TextBox)().First().Text = "O'Hara Ltd"
                        b.AcceptButton.PerformClick()
                    End Sub)
            Assert.Equal("O'Hara Ltd", f.tvEmp.Nodes(0).Text)
        End Using
        Dim name = ""
        Assert.True(oEmp.GetGroupName(1, name))
        Assert.Equal("O'Hara Ltd", name)
        ' Renaming the root group also changes the company name in the configuration.
        Assert.Equal("O'Hara Ltd", New Configuration(gstrDBConfig).CompanyName)
    End Sub

    <Fact>
    Public Sub ManagerSeesHisRevieweesTickedWithoutSave()
        Program(admin:=True)
        Dim ann = Staff("S-1", "Ant", 1), bob = Staff("S-2", "Bee", 1)
        Using f As New FrmEmployeeList
            f.Show()
            Driving(Sub() f.NewToolStripButton.PerformClick(), Fill("M-1", "Major", "mary"))
        End Using
        Dim mary = 0
        Assert.True(oEmp.GetEmployeeTreeID("M-1", mary))
        ' A reviewer row is inserted directly, naming Mary as a reviewer of Ann, so
        ' FrmRevieweeList has stored rows to tick.
        oEmp.dbEmpDetail.ExecuteNonQuery("insert into Reviewer (EmployeeTreeID, Seq, ReviewerID, Category) values (" & ann & ", 1, " & mary & ", 2)")
        Assert.True(oUser.Logon("mary", "pw1"), oUser.errMsg)
        Using r As New FrmRevieweeList
            r.Show()
            ' Only Ann, who is in the stored rows, is ticked; the list cannot be saved because the
            ' save button is hidden for Mary.
            Assert.True(Find(r.tv.Nodes, "Ant, Sam").Checked)
            Assert.False(Find(r.tv.Nodes, "Bee, Sam").Checked)
            Assert.False(r.btnSaveList.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub NewActivityAddsAnEmployeeForAdminsOnly()
        Program(admin:=True)
        Using f As New FrmEmployeeList, n As New FrmCreateNewItem
            f.Show()
            ' The dialog's employee button opens FrmEmployee, and the new employee lands under the
            ' root of the open list.
            Driving(Sub() n.ShowDialog(), Sub(d) CType(d, FrmCreateNewItem).btnEmployee.PerformClick(), Fill("N-1", "Newman", "nina"))
            Assert.Same(f.tvEmp.Nodes(0), Find(f.tvEmp.Nodes, "Newman, Mary").Parent)
        End Using
        Assert.True(oUser.Logon("nina", "pw1"), oUser.errMsg)
        Using n As New FrmCreateNewItem
            ' Nina was saved without Admin, so the same path is refused with a message.
            Assert.Equal("You do not have right.", Driving(Sub() n.ShowDialog(), Sub(d) CType(d, FrmCreateNewItem).btnEmployee.PerformClick(), Press("OK"))(1))
        End Using
    End Sub

End Class
