' Checks that a new data folder holds the tables, fields, column widths and seed rows that startup
' and the data classes rely on. It then runs logon, employee save and read-back, and database
' compaction against that folder. Each test gets its own folder from NewDataFolder. Raw checks go
' through clsDatabase with the ADMIN account, while Configuration, UserAuthorization and Employee
' take the file paths directly. The compaction test renames, compacts and deletes in that order,
' then reopens the result through the same classes.
Imports CompPerformanceReview

''' <summary>The data files of a new data folder (copied from template/), through part 002's own classes.</summary>
Public Class DataTests

    <Fact>
    Public Sub StartupChecksFindNothingToUpgradeAndConfigurationLoads()
        Dim dir = NewDataFolder()
        ' the tests of My.MyApplication.CheckConfigData: every one must find its item in place
        Dim cfgDb As New clsDatabase(dir & "\PRConfig.kpd", "ADMIN", "", "")
        ' Each listed code must match exactly one row, so the count fails whether the row is
        ' missing or duplicated.
        For Each code In {9, 13, 15, 16, 17}
            Assert.Equal(1, CInt(cfgDb.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'CONFIGURATION' and [code] = " & code)))
        Next
        ' Exactly three log groups are seeded; GoalLogTests saves log entries with groups 1, 2 and
        ' 3.
        Assert.Equal(3, CInt(cfgDb.ExecuteScalar("select count(*) from INICONFIG where [GROUP] = 'LOGGROUP'")))
        Assert.True(cfgDb.CheckIfTableExists("MstUserConfig"))
        ' Only the column schema of the result is used here, so this works whether or not the row
        ' exists; DESC must allow at least 100 characters.
        Assert.True(cfgDb.GetDataTable("select * from INICONFIG where [GROUP]='CONFIGURATION' and [CODE]=1").Columns("DESC").MaxLength >= 100)
        Dim trans As New clsDatabase(dir & "\PRTrans.kpd", "ADMIN", "", "")
        For Each f In {"ReviewInfo.CreatedDate", "ReviewInfo.GroupReviewID", "EmployeeGoals.GoalTarget", "ReviewRatings_Goals.GoalTarget",
                       "EmployeeLogs.LogGroup", "ReviewInfo.isFinal", "ReviewInfo.EmpComment", "EmployeeLogs.ActionPlan"}
            ' Each entry is Table.Field split at the dot, and the entry itself is the failure
            ' message, so a failure names the missing field.
            Assert.True(trans.DoesFieldExist(f.Split("."c)(0), f.Split("."c)(1)), f)
        Next
        Assert.True(trans.CheckIfTableExists("ReviewGroup"))
        ' The rows returned do not matter; only the column widths of the result are checked below.
        Dim info = trans.GetDataTable("select * from ReviewInfo where ReviewID=0 and seq=0")
        For Each c In {"JobTitle:30", "ReviewName:30", "JobCode:10", "Department:30", "Division:30", "Location:30", "ReviewerName:40",
                       "ReviewerTitle:30", "SalaryGrade:20", "Exempt:20", "UserDefined1:50", "UserDefined2:50", "UserDefined3:50", "UserDefined4:50"}
            ' Each entry is name:width, and the column must be strictly wider than the number:
            ' JobTitle:30 passes only with a MaxLength of 31 or more.
            Assert.True(info.Columns(c.Split(":"c)(0)).MaxLength > CInt(c.Split(":"c)(1)), c)
        Next
        Dim emp = New clsDatabase(dir & "\EmployeeDetail.kpd", "ADMIN", "", "").GetDataTable("select * from Employee where EmployeeTreeID=0")
        ' Strict lower bounds: SalaryGrade must exceed 30 characters, and Department and Division
        ' must exceed 50.
        Assert.True(emp.Columns("SalaryGrade").MaxLength > 30 AndAlso emp.Columns("Department").MaxLength > 50 AndAlso emp.Columns("Division").MaxLength > 50)
        ' Salary must map to Double; the next test compares a saved salary of 30000 as a number.
        Assert.Equal(GetType(Double), emp.Columns("Salary").DataType)

        Dim cfg As New Configuration(dir & "\PRConfig.kpd")
        ' GetConfiguration signals failure by returning False with the reason in ErrMessage, which
        ' becomes the assertion message.
        Assert.True(cfg.GetConfiguration(), cfg.ErrMessage)
        Assert.Equal("My Company", cfg.CompanyName)
        Assert.Equal(2, cfg.TblReviewStatus.Rows.Count)
    End Sub

    <Fact>
    Public Sub AdminLogsOnWithTheInitialPasswordAndChangesIt()
        Dim dir = NewDataFolder()
        Dim user As New UserAuthorization(dir & "\PRConfig.kpd", dir & "\EmployeeList.kpd", dir & "\EmployeeDetail.kpd")
        ' ADMIN with password 0 is the seed logon of a new folder.
        Assert.True(user.Logon("ADMIN", "0"), user.errMsg)
        Assert.True(user.ChangePassword("0", "secret"), user.errMsg)
        ' The lowercase admin still matches the ADMIN account, as the next line proves, so this
        ' False comes from the old password alone.
        Assert.False(user.Logon("admin", "0"))
        Assert.True(user.Logon("admin", "secret"), user.errMsg)
    End Sub

    <Fact>
    Public Sub SavedEmployeeReadsBackWithItsDatesAndFlags()
        Dim dir = NewDataFolder()
        Dim emp As New Employee(dir & "\EmployeeList.kpd", dir & "\EmployeeDetail.kpd", dir & "\PRConfig.kpd")
        ' An EmployeeTreeId of -1 marks a new record; SaveEmployee writes the assigned id back
        ' into tree, which the assertion after the save reads.
        Dim tree As New Employee.RecEmpTree With {.EmployeeTreeId = -1, .EmployeeID = "E-1", .FirstName = "Ann", .LastName = "Lee",
            .Email = "ann@example.com", .DateOfBirth = #2/3/1980#, .Gender = False, .PNodeID = 1}
        Dim add As New Employee.RecEmpAdd With {.ReviewForm = 24, .ReviewerID = 1, .ReviewerTitle = "", .JobCode = "J1", .JobTitle = "Clerk",
            .SalaryGrade = "", .Salary = 30000, .SalaryCur = "USD", .PayFreq = "ANNUAL", .taxstatus = "", .department = "Sales", .division = "",
            .LastReviewDate = #1/15/2024#, .NextReviewDate = #1/15/2025#, .UDF1 = "", .UDF2 = "", .UDF3 = "", .UDF4 = ""}
        ' The reviewer list passed to SaveEmployee has one MANAGER row pointing at tree id 1.
        Dim reviewers As New DataTable
        reviewers.Columns.Add("ReviewType")
        reviewers.Columns.Add("EmployeeTreeID", GetType(Integer))
        reviewers.Rows.Add("MANAGER", 1)
        Assert.True(emp.SaveEmployee(tree, add, reviewers), emp.ErrMessage)
        ' In a new folder, 3 is the id the first added employee receives.
        Assert.Equal(3, tree.EmployeeTreeId)

        Dim back As Employee.RecEmpTree
        Assert.True(emp.GetEmployeeTreeData(tree.EmployeeTreeId, back), emp.ErrMessage)
        Assert.Equal(#2/3/1980#, back.DateOfBirth)
        Assert.False(back.Gender)
        Assert.False(back.Deleted)
        ' PNodeID 1 is the root group, whose name matches the configuration's company name (see
        ' BusinessIsRenamedAtTheRoot).
        Assert.Equal("My Company", back.GroupName)
        Dim detail As Employee.RecEmpAdd
        Assert.True(emp.GetEmployeeAdditionalRec(tree.EmployeeTreeId, detail), emp.ErrMessage)
        Assert.Equal(#1/15/2024#, detail.LastReviewDate)
        Assert.Equal(#1/15/2025#, detail.NextReviewDate)
        Assert.Equal(24, detail.ReviewForm)
        Assert.Equal(30000, detail.Salary)

        ' The second save uses the now-positive id, so it updates the same record; flipping Gender
        ' and Deleted checks that both flags round-trip.
        tree.Gender = True
        tree.Deleted = True
        Assert.True(emp.SaveEmployee(tree, add, reviewers), emp.ErrMessage)
        Assert.True(emp.GetEmployeeTreeData(tree.EmployeeTreeId, back), emp.ErrMessage)
        Assert.True(back.Gender)
        Assert.True(back.Deleted)
    End Sub

    <Fact>
    Public Sub CompactionAsFrmCompactDbDoesItLeavesAWorkingFile()
        Dim dir = NewDataFolder()
        Dim user As New UserAuthorization(dir & "\PRConfig.kpd", dir & "\EmployeeList.kpd", dir & "\EmployeeDetail.kpd")
        Assert.True(user.Logon("ADMIN", "0"), user.errMsg)
        Assert.True(user.ChangePassword("0", "secret"), user.errMsg)
        ' FrmCompactDB.Compacting: rename to a backup, compact the backup into the original name, delete the backup
        File.Move(Path.Combine(dir, "PRConfig.kpd"), Path.Combine(dir, "20240101000000-PRConfig.kpd"))
        Dim jet As New JRO.JetEngine()
        jet.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dir & "\20240101000000-PRConfig.kpd",
                            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dir & "\PRConfig.kpd;Jet OLEDB:Engine Type=5")
        ' The backup is removed only after the compaction has written the new file.
        File.Delete(Path.Combine(dir, "20240101000000-PRConfig.kpd"))

        Dim cfg As New Configuration(dir & "\PRConfig.kpd")
        Assert.True(cfg.GetConfiguration(), cfg.ErrMessage)
        ' The UserAuthorization object built before compaction logs on with the changed password,
        ' showing the change survived compaction.
        Assert.True(user.Logon("ADMIN", "secret"), user.errMsg)
        ' the caller relies on a throw when the compaction can't be done
        Assert.ThrowsAny(Of Exception)(Sub() jet.CompactDatabase("Data Source=" & dir & "\missing.kpd", "Data Source=" & dir & "\out.kpd"))
    End Sub

End Class
