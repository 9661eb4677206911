Option Strict Off
Imports OleDb
''' <summary>
''' Keeps groups and employees as rows of one employeeTree table, each linked to its parent by
''' PNodeID and carrying a Depth, with each employee's job, pay and reviewer data in a second
''' database. Nearly every method returns a Boolean or a sentinel number and leaves the reason in
''' ErrMessage rather than throwing.
''' </summary>
Public Class Employee
   Public Enum ReviewCategory
      User = 0
      Peer = 1
      Manager = 2
   End Enum

   ''' <summary>
   ''' Handle to the database that holds employeeTree. Every group and employee node lives there, so
   ''' all tree queries and soft deletes go through this handle.
   ''' </summary>
   Private oDBTree As clsDatabase
   ''' <summary>
   ''' Handle to the second database, which holds the employee detail table and the Reviewer table.
   ''' Its rows are matched to tree nodes by employeeTreeID in code, as GetEmployeeDueReview and
   ''' GetEmployeeByDept do.
   ''' </summary>
   Private oDBDetail As clsDatabase
   Private _cnStr As String = ""
   ''' <summary>
   ''' Text of the last error. Most public methods clear it on entry, so it only describes the most
   ''' recent call. GetDepthNode, GetMaxNodeOrder and TotalActiveEmployee do not clear it.
   ''' </summary>
   Private _errMsg As String = ""
   Private _dbPathTree As String = ""
   Private _dbPathDetail As String = ""
   Private _dbPathConfig As String = ""

#Region "Property"
   ' ================================================
   ' property
   ' ================================================
   ''' <summary>
   ''' Read only property conenctionString
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public ReadOnly Property ConnectionStr() As String
      Get
         Return _cnStr
      End Get
   End Property
   Public ReadOnly Property dbPathTree() As String
      Get
         Return _dbPathTree
      End Get
   End Property
   Public ReadOnly Property dbPathDetail() As String
      Get
         Return _dbPathDetail
      End Get
   End Property
   ''' <summary>
   ''' Read only property error message
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public ReadOnly Property ErrMessage() As String
      Get
         ' Adds a class tag to any non-blank message, e.g. "Group already exist ...!" becomes
         ' "[Employee] : Group already exist ...!". A message of only spaces comes back as an
         ' empty string.
         Return IIf(_errMsg.Trim = "", "", "[Employee] : " & _errMsg)
      End Get
   End Property
   ''' <summary>
   ''' Exposes the shared tree handle so other code can query through the same connection.
   ''' CloseConnection closes this connection, and SaveEmployee closes and reopens it.
   ''' </summary>
   Public ReadOnly Property dbEmpTree() As clsDatabase
      Get
         Return oDBTree
      End Get
   End Property
   Public ReadOnly Property dbEmpDetail() As clsDatabase
      Get
         Return oDBDetail
      End Get
   End Property

#End Region

#Region "Constructor and Destructor"
   ' ==================================================================
   ' constructor
   ' ==================================================================
   ''' <summary>
   ''' Contructor
   ''' </summary>
   ''' <param name="vdbPath">File and path databases</param>
   ''' <remarks></remarks>
   Public Sub New(ByVal vdbPathEmpTree As String _
                  , ByVal vdbPathEmpDetail As String _
                  , ByVal vdbPathConfig As String)

      ' Each blank path stops construction early and leaves both handles Nothing. Callers must
      ' check ErrMessage right after New, before any method that touches oDBTree or oDBDetail.
      If vdbPathEmpTree.Trim = "" Then
         _errMsg = "variable vdbPathEmpTree must be filled ..!"
         Exit Sub
      End If

      If vdbPathEmpDetail.Trim = "" Then
         _errMsg = "variable vdbPathEmpDetail must be filled ..!"
         Exit Sub
      End If

      If vdbPathConfig.Trim = "" Then
         _errMsg = "variable vdbPathConfig must be filled ..!"
         Exit Sub
      End If

      _dbPathTree = vdbPathEmpTree
      If oDBTree Is Nothing Then
         ' A failure reported by clsDatabase is copied into _errMsg, but the object is still kept
         ' and construction goes on to the detail database.
         oDBTree = New clsDatabase(_dbPathTree, "ADMIN", "", "")
         If oDBTree.ErrMessage.Trim <> "" Then
            _errMsg = oDBTree.ErrMessage
         End If
      End If

      _dbPathDetail = vdbPathEmpDetail
      If oDBDetail Is Nothing Then
         oDBDetail = New clsDatabase(_dbPathDetail, "ADMIN", "", "")
         ' If both opens fail, the detail message overwrites the tree message, so only the second
         ' one survives.
         If oDBDetail.ErrMessage.Trim <> "" Then
            _errMsg = oDBDetail.ErrMessage
         End If
      End If
   End Sub
   ''' <summary>
   ''' Any exception is swallowed, including one from a handle left Nothing by a failed constructor.
   ''' An exception while closing the tree connection also skips closing the detail one.
   ''' </summary>
   Public Sub CloseConnection()
      Try
         oDBTree.Connection.Close()
         oDBDetail.Connection.Close()
      Catch ex As Exception

      End Try
   End Sub
#End Region

#Region "Access to Employee Master"
   ' =======================================
   ' select Employee Tree table 
   ' To other purpose use function 
   ' in otherwise place for better 
   ' maintenance.
   ' =======================================
   Public Function GetEmployeeTree(ByRef oTbl As DataTable, Optional ByVal stsRec As Integer = 1) As Boolean
      _errMsg = ""

      Try
         ' stsRec 1 returns non-deleted nodes and 0 returns every node. Any other value runs no
         ' query and yields a new DataTable with no columns.
         If stsRec = 1 Then  ' active record only
            oTbl = oDBTree.GetDataTable("select * from employeeTree where [DELETED] = FALSE")
         ElseIf stsRec = 0 Then    ' include deleted record
            oTbl = oDBTree.GetDataTable("select * from employeeTree")
         Else     ' if stsREc = 2  then deleted only
            oTbl = New DataTable
         End If

         ' clsDatabase exposes failures through its ErrMessage. The code checks it after each call
         ' and raises it, so the Catch records the text in _errMsg; the same pattern repeats
         ' throughout the class.
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(1, , oDBTree.ErrMessage)
         End If
         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   ''' <summary>
   ''' Runs caller-supplied SQL against the tree database, passing the text through unchanged.
   ''' </summary>
   Public Function GetEmployeeTree(ByVal strQuery As String, ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Try
         oTbl = oDBTree.GetDataTable(strQuery)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(1, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   ''' <summary>
   ''' Fills oStruct from one employeeTree row. Nullable text columns fall back to empty strings,
   ''' DateOfBirth to the placeholder date that the review-date getters show as N/A, and Gender to
   ''' True. Other columns are assigned directly, so a null in them throws and the method returns
   ''' False.
   ''' </summary>
   Public Function GetEmployeeTreeData(ByVal EmployeeTreeID As Integer, ByRef oStruct As RecEmpTree) As Boolean
      _errMsg = ""

      Dim oTbl As DataTable
      Try
         oTbl = oDBTree.GetDataTable("select * from employeeTree where EmployeeTreeID = " & EmployeeTreeID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(3, , oDBTree.ErrMessage)
         End If
         ' A missing id is not an exception: the method sets a message and returns False.
         ' GetEmployeeFullName and GetReviewerTable rely on that to skip or abort.
         If oTbl.Rows.Count < 1 Then
            _errMsg = "Data employee not found."
            Return False
         End If

         With oTbl.Rows(0)
            oStruct.ApprovedBy = !ApprovedBy
            oStruct.CreatedBy = !CreatedBy
            oStruct.DateOfBirth = IIf(IsDBNull(!DateOfBirth), Convert.ToDateTime("1900-01-01"), !DateOfBirth)
            oStruct.Depth = !Depth
            oStruct.Email = IIf(IsDBNull(!email), "", !email)
            oStruct.EmployeeID = IIf(IsDBNull(!EmployeeID), "", !EmployeeID)
            oStruct.FirstName = IIf(IsDBNull(!FirstName), "", !FirstName)
            oStruct.Gender = IIf(IsDBNull(!Gender), True, !GENDER)
            ' GroupName is the name of the parent node, fetched by a second query on PNodeID
            ' rather than read from this row. For an employee, that is the group it sits in.
            oStruct.GroupName = oDBTree.ExecuteScalar("select groupname from employeetree where employeetreeid = " & !pnodeid)
            oStruct.LastName = IIf(IsDBNull(!lastName), "", !lastName)
            oStruct.ModifiedBy = !ModifiedBy
            oStruct.EmployeeTreeId = !EmployeeTreeID
            oStruct.NodeOrder = !NodeOrder
            oStruct.NodeType = !NodeType
            oStruct.PNodeID = !PNodeID
            oStruct.Deleted = !Deleted
         End With
         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   ''' <summary>
   ''' Moves a node under NewParent. The node must exist and the new parent must differ from the
   ''' current one; otherwise an error is raised and False is returned.
   ''' </summary>
   Public Function ChangeParentNode(ByVal id As Integer, ByVal NewParent As Integer) As Boolean
      _errMsg = ""

      Dim oldParentGroup As Integer
      Dim isExist As Integer
      Try
         isExist = oDBTree.ExecuteScalar("select count(*) from employeetree where employeetreeid = " & id)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(9, , oDBTree.ErrMessage)
         End If
         If isExist < 1 Then
            Err.Raise(8, , "Not exist in master employee..")
         End If

         oldParentGroup = oDBTree.ExecuteScalar("select pNodeID from employeeTree where employeeTreeID = " & id)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(9, , oDBTree.ErrMessage)
         End If
         If oldParentGroup = NewParent Then
            Err.Raise(10, , "Destination is same with current ...!")
         End If

         ' Depth is recomputed as the new parent's depth plus one. For example, moving under a
         ' group at depth 2 stores depth 3.
         oDBTree.ExecuteNonQuery("update employeeTree set pNodeID = " & NewParent & ", depth = " & GetDepthNode(NewParent) + 1 & " where employeeTreeID = " & id)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(9, , oDBTree.ErrMessage)
         End If

         Return True
      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function

   ''' <summary>
   ''' Create EmployeeID (String)
   ''' </summary>
   ''' <param name="Prefix">Prefix of ID, ex: AA</param>
   ''' <param name="isIncludeYearMth">Is included year and month in string</param>
   ''' <param name="iLen">length of employeeID</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Function CreateEmployeeID(ByVal Prefix As String _
                                    , ByVal isIncludeYearMth As Boolean _
                                    , ByVal iLen As Short) As String
      _errMsg = ""
      Dim EmpID As String = ""

      Try
         If Prefix.Trim <> "" Then
            EmpID += Prefix
         End If
         If isIncludeYearMth Then
            ' The month is left-padded to two digits: "0" & "3" gives "03", while "0" & "11" gives
            ' "011", whose right two characters are "11".
            EmpID += Date.Now.Year.ToString.Trim & Microsoft.VisualBasic.Right("0" & Date.Now.Month.ToString.Trim, 2)
         End If

         Dim iLastID As Integer = 0
         Dim sAppLastID As String
         ' The sequence comes from the count of all Employee nodes, deleted ones included, because
         ' isAll True makes GetTotalEmployee ignore recSts. The next number is count plus one. A
         ' -1 count means the count failed, and an empty ID is returned.
         iLastID = GetTotalEmployee(True, 0)
         If iLastID < 0 Then Return ""
         sAppLastID = ""
         ' Pads with iLen zeros, then keeps the right iLen characters. With count 41 and iLen 4,
         ' "0000" & "42" = "000042" is kept as "0042", so prefix "AA" with year and month gives
         ' "AA", the four-digit year, the two-digit month, then "0042". A number longer than iLen
         ' keeps only its last digits, e.g. 142 with iLen 2 gives "42".
         For i As Integer = 1 To iLen
            sAppLastID += "0"
         Next
         iLastID = iLastID + 1
         sAppLastID += iLastID.ToString.Trim
         sAppLastID = Microsoft.VisualBasic.Right(sAppLastID, iLen)

         EmpID += sAppLastID

      Catch ex As Exception
         _errMsg = ex.Message
         EmpID = ""
      End Try

      Return EmpID

   End Function
   Public Function GetTotalEmployee(ByVal isAll As Boolean _
                                    , ByVal recSts As Integer) As Long


      _errMsg = ""
      Dim sQuery As String
      Dim lLastID As Long = 0
      sQuery = "select count(*) from employeeTree where (nodeType = 'Employee')"

      Try
         ' With isAll True every Employee node is counted, whatever recSts is. With isAll False,
         ' recSts 1 adds the not-deleted filter and any other value leaves the count unfiltered.
         If isAll = False Then
            If recSts = 1 Then  ' 1 = active record, 0 = all record including deleted, 2 = deleted
               sQuery += " and [DELETED] = FALSE "
            Else

               sQuery += ""
            End If
         End If
         lLastID = oDBTree.ExecuteScalar(sQuery)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBTree.ErrMessage)
         End If

      Catch ex As Exception
         _errMsg = ex.Message
         ' -1 marks a failed count; CreateEmployeeID tests for it.
         lLastID = -1
      End Try

      Return lLastID

   End Function
   Public Function GetEmployeeList(ByVal GroupID As Integer, ByRef oTbl As DataTable, Optional ByVal recSts As Integer = 1) As Boolean
      _errMsg = ""

      Dim strQuery As String
      Try
         ' FullName is built in SQL as the trimmed last name, a comma and space, then the first
         ' name, the same format as GetEmployeeFullName. The same column list is returned by
         ' GetEmployeeByDept and GetEmployeeByDiv.
         strQuery = "select employeeTreeID, employeeID, rtrim(LastName)+', ' + FirstName as FullName, FirstName, LastName, email, DateOfBirth " & _
                     "from employeeTree  where (nodeType = 'Employee')"
         ' recSts 1 keeps only non-deleted employees. Any other value, 2 included, returns active
         ' and deleted employees alike.
         If recSts = 1 Then
            strQuery += " and [DELETED] = FALSE "
         Else

            strQuery += ""
         End If
         ' A GroupID of 0 or below lists employees from every group. A positive id lists only the
         ' direct children of that node, not employees inside its sub-groups.
         If GroupID >= 1 Then
            strQuery = strQuery & " and (PNodeID = " & GroupID & ") "
         End If
         strQuery += " order by lastName, firstName, employeeTreeID "

         oTbl = oDBTree.GetDataTable(strQuery)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(6, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function

   Public Function GetEmployeeList(ByVal FirstName As String _
                                    , ByVal LastName As String _
                                    , ByRef oTbl As DataTable) As Boolean
      _errMsg = ""
      Dim strQuery As String

      Try
         strQuery = "select employeeTreeID, employeeID, rtrim(LastName)+', ' + FirstName as FullName, FirstName, LastName, email, DateOfBirth " & _
                     "from employeeTree  where (nodeType = 'Employee') "
         ' Each non-blank name becomes a contains match (LIKE with % on both sides) with single
         ' quotes doubled. A blank name adds no filter, so two blanks return every employee, and
         ' deleted employees are not filtered out.
         If LastName.Trim <> "" Then
            strQuery = strQuery & " and (LastName like '%" & LastName.Replace("'", "''") & "%') "
         End If
         If FirstName.Trim <> "" Then
            strQuery = strQuery & " and (FirstName like '%" & FirstName.Replace("'", "''") & "%') "
         End If
         strQuery = strQuery & " order by lastName, firstName, employeeTreeID "

         oTbl = oDBTree.GetDataTable(strQuery)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(6, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function GetEmployeeDueReview(ByVal ComparedDate As Date _
                                        , ByVal dueDays As Integer _
                                        , ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Try
         ' The result table is built by hand because its columns come from two databases: the
         ' review date from the detail table, and the ID and names from employeeTree.
         oTbl = New DataTable
         With oTbl.Columns
            .Add(New DataColumn("employeeTreeID", Type.GetType("System.Int32")))
            .Add(New DataColumn("employeeID", Type.GetType("System.String")))
            .Add(New DataColumn("FirstName", Type.GetType("System.String")))
            .Add(New DataColumn("LastName", Type.GetType("System.String")))
            .Add(New DataColumn("NextReviewDate", Type.GetType("System.DateTime")))
         End With


         ' Reads every detail row, ordered by the third selected column, NextReviewDate. Output
         ' rows therefore run from the earliest next review onward.
         Dim strQuery As String =
            "SELECT employeetreeid, lastreviewDate, nextReviewDate, " & _
            "NextReviewDate + " & dueDays & " as N1Date " & _
            "FROM Employee order by 3"
         Dim oTblDetail As New DataTable
         oTblDetail = oDBDetail.GetDataTable(strQuery)

         ' Only an employee whose next review falls within dueDays of ComparedDate, or before it, is due.
         For Each rowDetail As DataRow In oTblDetail.Select("NextReviewDate <= #" & ComparedDate.AddDays(dueDays).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#")
            Dim newRow As DataRow = oTbl.NewRow
            newRow("employeeTreeID") = rowDetail("employeeTreeID")
            Dim empTreeStruct As New RecEmpTree
            ' Each row's names come from a separate tree lookup. If any lookup fails, for example
            ' a detail row whose employeeTreeID has no tree node, the call returns False with that
            ' lookup's message, and the rows added so far stay in oTbl.
            If Not GetEmployeeTreeData(rowDetail("employeeTreeID"), empTreeStruct) Then
               Return False
            End If
            newRow("employeeID") = empTreeStruct.EmployeeID
            newRow("firstName") = empTreeStruct.FirstName
            newRow("lastName") = empTreeStruct.LastName
            newRow("NextReviewDate") = rowDetail("NextReviewDate")
            oTbl.Rows.Add(newRow)
         Next rowDetail

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function

   ''' <summary>
   ''' Get Depth group
   ''' </summary>
   ''' <param name="id">ID must send </param>
   ''' <returns></returns>
   ''' <remarks>Not to initialize _errMsg from this function</remarks>
   Private Function GetDepthNode(ByVal id As Integer) As Integer
      ' Returns the Depth of the given node, or -1 if the query throws; AddGroup and SaveEmployee
      ' treat a negative value as failure. It does not clear _errMsg on entry, so a message
      ' already set in the caller's sequence is kept.
      Dim depth As Integer = 1

      Try
         depth = oDBTree.ExecuteScalar("select depth from employeeTree where employeeTreeID = " & id)
         Return depth

      Catch ex As Exception
         depth = -1
         _errMsg = ex.Message
         Return depth
      End Try

   End Function
   ''' <summary>
   ''' Queries the largest NodeOrder among the direct children of id. A failed query stores its
   ''' message in _errMsg.
   ''' </summary>
   Private Function GetMaxNodeOrder(ByVal id As Integer) As Integer
      Dim nodeorder As Integer = 0

      Try
         Dim maxOrder As Object = oDBTree.ExecuteScalar("select max(NodeOrder) from employeeTree where pNodeID = " & id)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(4, , oDBTree.ErrMessage)
         End If
         If Not maxOrder Is Nothing AndAlso Not IsDBNull(maxOrder) Then
            nodeorder = maxOrder
         End If

      Catch ex As Exception
         nodeorder = -1
         _errMsg = ex.Message
      End Try

      Return nodeorder

   End Function

   Public Function GetReviewerTable(ByVal EmpID As Integer _
                                     , ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Try
         ' These columns match what SaveEmployee reads from its dtReviewer argument
         ' (EmployeeTreeID and ReviewType), so this table's shape can be passed back when saving.
         oTbl = New DataTable
         With oTbl.Columns
            .Add(New DataColumn("employeeTreeID", Type.GetType("System.Int32")))
            .Add(New DataColumn("FullName", Type.GetType("System.String")))
            .Add(New DataColumn("JobTitle", Type.GetType("System.String")))
            .Add(New DataColumn("ReviewType", Type.GetType("System.String")))
         End With

         Dim ReviewerTbl As DataTable
         Dim newRow As DataRow
         ReviewerTbl = oDBDetail.GetDataTable("select * from reviewer where employeeTreeID = " & EmpID)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBDetail.ErrMessage)
         End If

         For Each rowA As DataRow In ReviewerTbl.Rows
            newRow = oTbl.NewRow
            ' EmployeeTreeID in the output holds the reviewer's id, not the reviewee's.
            newRow("EmployeeTreeID") = rowA("ReviewerID")
            ' Manager and Peer map to the texts SaveEmployee recognises. A User category, or any
            ' other value, leaves ReviewType as DBNull.
            If rowA("Category") = ReviewCategory.Manager Then
               newRow("ReviewType") = "MANAGER"
            ElseIf rowA("Category") = ReviewCategory.Peer Then
               newRow("ReviewType") = "PEER"
            ElseIf rowA("Category") = ReviewCategory.User Then

            End If
            Dim ReviewerRec As New RecEmpAdd
            ' JobTitle comes from the reviewer's own detail row. GetEmployeeAdditionalRec returns
            ' True with an empty title when that row is missing, and False only when the read
            ' fails.
            If GetEmployeeAdditionalRec(newRow("EmployeeTreeID"), ReviewerRec) Then
               newRow("JobTitle") = ReviewerRec.JobTitle
            Else
               newRow("JobTitle") = ""
            End If
            newRow("FullName") = ""
            ' The FullName cell is passed ByRef through the row indexer, and VB copies the result
            ' back into the cell. A reviewer missing from employeeTree makes the lookup fail, so
            ' that row is dropped instead of added, and its message can remain in ErrMessage even
            ' though the method returns True.
            If GetEmployeeFullName(newRow("EmployeeTreeID"), newRow("FullName")) Then
               oTbl.Rows.Add(newRow)
            End If
         Next rowA

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
#End Region

#Region "Access to Group"
   ' ===================================================================
   ' ########    GROUP
   ' ===================================================================
   Public Function isGroupExist(ByVal groupName As String) As Boolean
      _errMsg = ""

      Dim iTotal As Integer
      Try
         iTotal = -1
         ' The match is case-insensitive on both sides (Ucase in SQL, ToUpper here) and ignores
         ' spaces around the argument. It counts every node with that name, deleted ones included,
         ' so a soft-deleted group still blocks AddGroup from reusing the name.
         iTotal = oDBTree.ExecuteScalar("select count(*) from employeeTree where Ucase(GroupName)='" & groupName.Trim.ToUpper.Replace("'", "''") & "'")
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(2, , oDBTree.ErrMessage)
         End If

         If iTotal > 0 Then
            Return True
         Else
            Return False
         End If
      Catch ex As Exception
         ' False covers both no match and a failed query, so AddGroup and DeleteGroup read
         ' ErrMessage to tell the two apart.
         _errMsg = ex.Message
         Return False
      End Try
   End Function
   Public Function GetGroupID(ByVal groupName As String) As Integer
      ' Starts at -1 so a failed query returns -1, which DeleteGroup tests. The name match is
      ' case-insensitive, as in isGroupExist.
      Dim groupID As Integer = -1

      _errMsg = ""

      Try
         groupID = oDBTree.ExecuteScalar("select employeeTreeID from employeeTree where ucase(GroupName) = " _
                                          & "'" & groupName.Trim.ToUpper.Replace("'", "''") & "'")
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(3, , oDBTree.ErrMessage)
         End If

      Catch ex As Exception
         _errMsg = ex.Message
      End Try

      Return groupID

   End Function
   Public Function GetGroupName(ByVal groupID As Integer, ByRef GroupName As String) As Boolean
      _errMsg = ""

      Try
         ' Works for any node id; no NodeType check is made. The name is returned through the
         ' ByRef argument.
         GroupName = oDBTree.ExecuteScalar("select groupname from employeetree where employeetreeid = " & groupID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(4, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function GetEmployeeFullName(ByVal empID As Integer, ByRef FullName As String) As Boolean
      _errMsg = ""

      Dim empStruct As RecEmpTree
      Try
         empStruct = New RecEmpTree

         If GetEmployeeTreeData(empID, empStruct) = False Then
            Return False
         End If

         ' Only the last name is trimmed: LastName "Doe  " with FirstName "Jane" gives "Doe,
         ' Jane".
         FullName = empStruct.LastName.Trim & ", " & empStruct.FirstName

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try


   End Function
   Public Function AddGroup(ByVal newGroupName As String _
                                , ByVal pGroupID As Integer _
                                , Optional ByVal CreatedBy As Integer = 0) As Boolean
      _errMsg = ""

      Dim strSQL As String
      Dim depth As Integer
      Dim nodeOrder As Integer
      Try
         ' A True from isGroupExist while a message is set means the check itself failed.
         ' Otherwise the name is already taken.
         If isGroupExist(newGroupName) Then
            If ErrMessage.Trim <> "" Then
               Return False
            Else
               _errMsg = "Group already exist ...!"
               Return False
            End If
         End If

         ' The parent must resolve: a failed depth lookup returns -1 and aborts. A new group's
         ' depth is the parent's depth plus one, so a parent at depth 1 gives 2.
         depth = GetDepthNode(pGroupID)
         If depth < 0 Then
            Return False
         End If
         depth = depth + 1

         ' The new group takes one more than the value GetMaxNodeOrder returns. A negative return
         ' aborts.
         nodeOrder = GetMaxNodeOrder(pGroupID)
         If nodeOrder < 0 Then
            Return False
         End If
         nodeOrder = nodeOrder + 1

         ' The name is trimmed and its quotes are doubled. CreatedBy is 0 when not given.
         strSQL = "insert into employeeTree (GroupName, Depth, NodeOrder, PNodeID, NodeType, createdBy) " & _
                  "values ('" & newGroupName.Trim.Replace("'", "''") & "', " & depth & ", " & nodeOrder & ", " & pGroupID & ", 'Group', " & CreatedBy & " ) "
         oDBTree.ExecuteNonQuery(strSQL)
         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function

   Public Function ReactivateGroup(ByVal GroupID As Integer) As Boolean
      _errMsg = ""

      Try
         ' Clears the soft-delete flag on any node id, group or employee alike, since no NodeType
         ' check is made.
         oDBTree.ExecuteNonQuery("Update EmployeeTree set DELETED = FALSE where EmployeeTreeID = " & GroupID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBTree.ErrMessage)
         End If

         Return True
      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function DeleteGroup(ByVal groupName As String) As Boolean
      _errMsg = ""

      Dim groupID As Integer
      Dim isExistEmployee As Integer
      Try
         If isGroupExist(groupName) = False Then
            If ErrMessage.Trim <> "" Then
               Return False
            Else
               _errMsg = "Group Not exist ...!"
               Return False
            End If
         End If

         groupID = -1
         groupID = GetGroupID(groupName)
         If groupID < 0 Then
            Return False
         End If

         isExistEmployee = 0
         ' Counts children in any state, deleted ones included. A group whose only children are
         ' soft-deleted employees or sub-groups still cannot be removed.
         isExistEmployee = oDBTree.ExecuteScalar("select count(*) from employeeTree where pNodeID = " & groupID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Return False
         End If

         If isExistEmployee > 0 Then
            Err.Raise(4, , "Can not delete this group ..!" & vbCrLf & "Has child group or employee ...!")
         End If

         ' Deletion is soft: the row stays with Deleted TRUE and ReactivateGroup can restore it.
         oDBTree.ExecuteNonQuery("update employeeTree set Deleted = TRUE where employeeTreeID = " & groupID)

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try


   End Function
   Public Function ChangeGroupName(ByVal oldGroupName As String _
                                   , ByVal newGroupName As String) As Boolean
      _errMsg = ""

      Dim groupID As Integer
      Try
         groupID = -1
         groupID = GetGroupID(oldGroupName)
         If ErrMessage.Trim <> "" Then
            Return False
         End If

         ' Renames by id, with the new name trimmed and its quotes doubled.
         oDBTree.ExecuteScalar("update employeeTree set GroupName='" & newGroupName.Trim.Replace("'", "''") & "' where employeeTreeID = " & groupID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(5, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try


   End Function

   Public Function GetGroupList(ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Try

         oTbl = New DataTable

         ' Returns every Group node, deleted ones too, with employeeTreeID aliased as groupID.
         oTbl = oDBTree.GetDataTable("select employeeTreeID as groupID, GroupName from employeeTree where NodeType='Group'")
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(400, , oDBTree.ErrMessage)
         End If
         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try
   End Function
   Public Function GetGroupList(ByVal iGroup As Integer, ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Try

         oTbl = New DataTable

         ' Returns only the direct child groups of iGroup. VerifyGroupIsinOtherGroup calls this
         ' once per level to go deeper.
         oTbl = oDBTree.GetDataTable("select employeeTreeID as groupID, GroupName from employeeTree where NodeType='Group' and pnodeID =" & iGroup)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(400, , oDBTree.ErrMessage)
         End If
         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try
   End Function

#End Region

#Region "ACCESS to EMPLOYEE"
   ' ===================================================================
   '                 ########    EMPLOYEE    ############
   ' ===================================================================
   Public Function GetEmployeeTreeID(ByVal empID As String, ByRef EmpTreeID As Integer) As Boolean
      _errMsg = ""

      Try
         ' Blank IDs are rejected before any query. The match is exact, with quotes doubled but no
         ' trim, and the result is written to the ByRef EmpTreeID.
         If empID.Trim = "" Then
            Err.Raise(402, , "Employee ID can not be blank.")
         End If
         EmpTreeID = oDBTree.ExecuteScalar("select employeeTreeID from employeeTree where EmployeeID = '" & empID.Replace("'", "''") & "'")
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try
   End Function
   Public Function isEmployeeInGroup(ByVal EmpID As Long _
                                        , ByVal GroupID As Long) As Boolean
      _errMsg = ""

      Dim oTblGroup As DataTable
      Dim TrecEmpTree As RecEmpTree
      Dim findrows() As DataRow
      Dim lastpnodeID As Long
      Dim isFound As Boolean

      Try
         oTblGroup = New DataTable
         GetEmployeeTree(oTblGroup, 0)

         TrecEmpTree = New RecEmpTree
         GetEmployeeTreeData(EmpID, TrecEmpTree)

         ' A direct parent match answers True without walking the tree.
         If GroupID = TrecEmpTree.PNodeID Then
            Return True
         Else
            lastpnodeID = TrecEmpTree.PNodeID
            isFound = False
            Dim cnt As Integer = 0
            Do While True
               findrows = oTblGroup.Select("EmployeeTreeID = " & lastpnodeID)
               If findrows.Length < 1 Then
                  Err.Raise(403, , "Fail verify structure")
               End If
               If findrows(0)("pNodeID") = 0 Then
                  Return False
               Else
                  lastpnodeID = findrows(0)("pNodeID")
                  If lastpnodeID = GroupID Then Return True
               End If
               cnt += 1
               ' The 300-step counter ends the walk with an error if the parent chain never
               ' reaches a root, for example when it loops back on itself.
               If cnt > 300 Then
                  Err.Raise(403, , "Fail verify structure. Loop more than 300 times.")
               End If
            Loop
            Return False
         End If

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function isActiveEmployee(ByVal empTreeID As Long) As Boolean
      _errMsg = ""

      Dim oTbl As DataTable

      Try
         oTbl = New DataTable
         oTbl = oDBTree.GetDataTable("select * from EmployeeTree where employeeTreeID = " & empTreeID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBTree.ErrMessage)
         End If
         ' A missing id or a group node raises an error, while a deleted employee returns False
         ' with no message. Callers tell the two apart by ErrMessage.
         If oTbl.Rows.Count < 1 Then
            Err.Raise(402, , "Employee ID Not exist.")
         End If
         With oTbl.Rows(0)
            If !nodeType.ToString.Trim.ToUpper <> "EMPLOYEE" Then
               Err.Raise(402, , "Not Employee ID.")
            End If
            If !Deleted Then
               Return False
            End If
         End With

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function

   Public Function isManager(ByVal ReviewerID As Long, ByVal Reviewee As Long) As Boolean
      _errMsg = ""

      Dim oTbl As DataTable

      Try
         oTbl = New DataTable
         oTbl = oDBDetail.GetDataTable("select * from Reviewer where employeeTreeID=" & Reviewee & " and ReviewerID = " & ReviewerID)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBDetail.ErrMessage)
         End If
         ' Only the first matching Reviewer row is examined, and True needs its Category to equal
         ' Manager. Errors and no match both fall through to False.
         If oTbl.Rows.Count > 0 Then
            If oTbl.Rows(0)("Category") = ReviewCategory.Manager Then
               Return True
            End If
         End If
      Catch ex As Exception
         _errMsg = ex.Message
      End Try

      Return False

   End Function
   ''' <summary>
   ''' Depth-first search that returns True when VerifiedGroup is a child group of ParentGroup at
   ''' any depth. For example, if A contains B and B contains C, the pair (C, A) gives True. Each
   ''' level runs one query, and a failed list at any level counts as not found.
   ''' </summary>
   Private Function VerifyGroupIsinOtherGroup(ByVal VerifiedGroup As Long _
                                             , ByVal ParentGroup As Long) As Boolean
      Dim oList As New DataTable
      Dim isSame As Boolean = False

      If GetGroupList(ParentGroup, oList) Then
         For Each rowList As DataRow In oList.Rows
            If rowList("GroupID") = VerifiedGroup Then
               isSame = True
               Exit For
            Else
               If VerifyGroupIsinOtherGroup(VerifiedGroup, rowList("GroupID")) Then
                  isSame = True
                  Exit For
               End If
            End If
         Next rowList
      End If

      Return isSame

   End Function

   Public Function isEmployee(ByVal empTreeID As Long) As Boolean
      _errMsg = ""

      Dim nodeType As String
      Try
         nodeType = oDBTree.ExecuteScalar("select nodeType from EmployeeTree where employeeTreeID = " & empTreeID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(409, , oDBTree.ErrMessage)
         End If

         ' The NodeType comparison ignores case and surrounding spaces. Group nodes and failed
         ' lookups both return False.
         If nodeType.ToUpper.Trim = "EMPLOYEE" Then
            Return True
         Else
            Return False
         End If
      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function isEmployeeIDExist(ByVal idEmployee As String) As Boolean
      _errMsg = ""

      Dim EmpID As Integer
      Try
         EmpID = -1
         ' Counts matches on the trimmed ID across all nodes, deleted included, so a soft-deleted
         ' employee's number still counts as taken.
         EmpID = oDBTree.ExecuteScalar("select count(*) from employeeTree where EmployeeID='" & idEmployee.Trim.Replace("'", "''") & "'")
         If EmpID > 0 Then
            Return True
         Else
            Return False
         End If
      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try
   End Function
   Public Function GetEmployeeAdditionalRec(ByVal employeeTreeId As Integer _
                                             , ByRef rec As RecEmpAdd) As Boolean
      _errMsg = ""

      Dim oTbl As DataTable
      Try
         oTbl = Nothing
         oTbl = oDBDetail.GetDataTable("select * from employee where employeeTreeID = " & employeeTreeId)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(1, , oDBDetail.ErrMessage)
         End If

         ' rec is always replaced, so on True every field is set, either from the detail row when
         ' one exists or from fixed defaults.
         rec = New RecEmpAdd
         If oTbl.Rows.Count > 0 Then
            Dim oRow As DataRow = oTbl.Rows(0)
            Dim empTreeStructure As RecEmpTree = New RecEmpTree
            ' Reviewer names are resolved from employeeTree. A ReviewerID with no tree node puts a
            ' marker text in ReviewerLastName instead of failing the call.
            If Not IsDBNull(oRow("ReviewerID")) Then
               If GetEmployeeTreeData(oRow("ReviewerID"), empTreeStructure) Then
                  rec.ReviewerLastName = empTreeStructure.LastName
                  rec.ReviewerFirstName = empTreeStructure.FirstName
               Else
                  rec.ReviewerLastName = "*** NOT SET IN MASTER EMPLOYEE *** "
                  rec.ReviewerFirstName = ""
               End If
            Else
               rec.ReviewerLastName = ""
               rec.ReviewerFirstName = ""
            End If
            ' department, division, JDJobNo, JobCode, JobTitle, PayFreq and both review dates are
            ' read without null checks, so a null in any of them throws and the method returns
            ' False.
            rec.department = oRow("department")
            rec.division = oRow("division")
            rec.EmployeeTreeID = employeeTreeId
            rec.JDJobNo = oRow("JDJobNo")
            rec.JobCode = oRow("JobCode")
            rec.JobTitle = oRow("JobTitle")
            rec.LastReviewDate = oRow("LastReviewDate")
            rec.NextReviewDate = oRow("NextReviewDate")
            rec.PayFreq = oRow("PayFreq")
            ' The defaults here match the no-row branch: -1 for no ReviewerID or ReviewForm, 0 for
            ' Salary and empty strings for text.
            rec.ReviewerID = IIf(IsDBNull(oRow("ReviewerID")), -1, oRow("ReviewerID"))
            rec.ReviewerTitle = IIf(IsDBNull(oRow("ReviewerTitle")), "", oRow("ReviewerTitle"))
            rec.ReviewForm = IIf(IsDBNull(oRow("ReviewForm")), -1, oRow("ReviewForm"))
            rec.Salary = IIf(IsDBNull(oRow("Salary")), 0, oRow("Salary"))
            rec.SalaryCur = IIf(IsDBNull(oRow("SalaryCur")), "", oRow("SalaryCur"))
            rec.SalaryGrade = IIf(IsDBNull(oRow("SalaryGrade")), "", oRow("SalaryGrade"))
            rec.taxstatus = IIf(IsDBNull(oRow("TaxStatus")), "", oRow("TaxStatus"))
            rec.UDF1 = IIf(IsDBNull(oRow("UDF1")), "", oRow("UDF1"))
            rec.UDF2 = IIf(IsDBNull(oRow("UDF2")), "", oRow("UDF2"))
            rec.UDF3 = IIf(IsDBNull(oRow("UDF3")), "", oRow("UDF3"))
            rec.UDF4 = IIf(IsDBNull(oRow("UDF4")), "", oRow("UDF4"))
         Else
            ' With no detail row yet, the defaults are -1 for ids, empty strings, 0 salary and the
            ' placeholder date that GetLastReviewDate and GetNextReviewDate show as N/A.
            rec.department = ""
            rec.division = ""
            rec.EmployeeTreeID = employeeTreeId
            rec.JDJobNo = -1
            rec.JobCode = ""
            rec.JobTitle = ""
            rec.LastReviewDate = Convert.ToDateTime("1900-01-01")
            rec.NextReviewDate = Convert.ToDateTime("1900-01-01")
            rec.PayFreq = ""
            rec.ReviewerFirstName = ""
            rec.ReviewerLastName = ""
            rec.ReviewerID = -1
            rec.ReviewerTitle = ""
            rec.ReviewForm = -1
            rec.Salary = 0
            rec.SalaryCur = ""
            rec.SalaryGrade = ""
            rec.taxstatus = ""
            rec.UDF1 = ""
            rec.UDF2 = ""
            rec.UDF3 = ""
            rec.UDF4 = ""

         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function GetEmployeeAdditionalData(ByVal employeeTreeId As Integer _
                                             , ByRef otbl As DataTable) As Boolean
      _errMsg = ""

      Try
         ' Returns the raw detail rows for one node, without the defaults or reviewer names that
         ' GetEmployeeAdditionalRec adds.
         otbl = oDBDetail.GetDataTable("select * from employee where employeeTreeID = " & employeeTreeId)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(1, , oDBDetail.ErrMessage)
         End If

         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function GetEmployeeByRevForm(ByVal ReviewFormID As Integer _
                                                , ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Try
         ' Lists the detail rows whose ReviewForm equals the given id.
         oTbl = oDBDetail.GetDataTable("select * from employee where ReviewForm = " & ReviewFormID)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(1, , oDBDetail.ErrMessage)
         End If

         Return True
      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try

   End Function
   Public Function SaveEmployee(ByRef recTree As RecEmpTree _
                                 , ByVal recAdd As RecEmpAdd _
                                 , ByVal dtReviewer As DataTable) As Boolean ' here for reviewer table
      _errMsg = ""
      ' Opens private connections from the shared handles' connection strings so both writes can
      ' run inside OleDb transactions. Each database gets its own transaction, and the two are
      ' committed one after the other.
      Dim cnTree As New OleDbConnection(oDBTree.ConnectionStr)
      Dim cnDetail As New OleDbConnection(oDBDetail.ConnectionStr)
      Dim cmdTree As OleDbCommand = Nothing
      Dim cmdDetail As OleDbCommand = Nothing
      Dim transTree As OleDbTransaction = Nothing
      Dim transDetail As OleDbTransaction = Nothing
      Dim strSQL As String = ""
      Dim iTotal As Integer
      Dim iEmpID, iCategory, loop_idx, intDepth, intNodeOrder As Integer
      Dim loop_idx_det As Short
      Dim idOldPnode As Long
      Dim r_Reviewer As DataRow


      Try
         ' A reviewer table is required even when empty. An empty one just clears the employee's
         ' existing reviewers.
         If dtReviewer Is Nothing Then Err.Raise(402, , "No Reviewer information.")

         cnTree.Open()
         cnDetail.Open()
         cmdTree = cnTree.CreateCommand
         cmdDetail = cnDetail.CreateCommand
         transTree = cnTree.BeginTransaction
         transDetail = cnDetail.BeginTransaction
         cmdTree.Transaction = transTree
         cmdDetail.Transaction = transDetail

         ' EmployeeTreeId -1 marks a new record; any other value updates that node.
         If recTree.EmployeeTreeId = -1 Then    ' Add New record
            ' Depth and NodeOrder are read through oDBTree, outside the transaction. A new
            ' employee's depth is the parent's depth plus one.
            intDepth = GetDepthNode(recTree.PNodeID)
            If intDepth < 0 Then
               Return False
            End If
            intDepth += 1

            intNodeOrder = GetMaxNodeOrder(recTree.PNodeID)
            If intNodeOrder < 0 Then
               Return False
            End If
            intNodeOrder += 1

            ' Values are spliced into the SQL: text is trimmed with quotes doubled, DateOfBirth is
            ' written as yyyy-MM-dd, Gender as the Boolean's text, and NodeType is fixed to
            ' 'Employee'.
            strSQL = "insert into employeeTree (FirstName, LastName, Email, EmployeeID, DateOfBirth, Gender, Depth, NodeOrder,  PNodeID, NodeType, CreatedBy, ModifiedBy, ApprovedBy) " & _
                              "values ('" & recTree.FirstName.Trim.Replace("'", "''") & "', " & _
                              "'" & recTree.LastName.Trim.Replace("'", "''") & "', " & _
                              "'" & recTree.Email.Trim.Replace("'", "''") & "', " & _
                              "'" & recTree.EmployeeID.Trim.Replace("'", "''") & "', " & _
                              "'" & Format(recTree.DateOfBirth, "yyyy-MM-dd") & "', " & _
                              recTree.Gender & ", " & _
                              intDepth & ", " & _
                              intNodeOrder & ", " & _
                              recTree.PNodeID & ", " & _
                              "'" & "Employee" & "', " & _
                              recTree.CreatedBy & ", " & _
                              recTree.ModifiedBy & ", " & _
                              recTree.ApprovedBy & " ) "

            'save to treedatabase first
            cmdTree.CommandText = strSQL

            cmdTree.ExecuteNonQuery()

            ' @@identity on the same connection returns the id the insert just generated. It is
            ' written back into the ByRef recTree, and iTotal carries it to the detail and
            ' reviewer writes.
            strSQL = "SELECT @@identity"
            cmdTree.CommandText = strSQL
            iTotal = cmdTree.ExecuteScalar
            recTree.EmployeeTreeId = iTotal
         Else                                    ' Update record
            idOldPnode = -1
            ' The current parent is read inside the transaction so the update can tell whether the
            ' node has moved.
            cmdTree.CommandText = "select pnodeid from employeeTree where employeeTreeID = " & recTree.EmployeeTreeId
            idOldPnode = cmdTree.ExecuteScalar

            ' The update also writes recTree.Deleted, so saving can restore or soft-delete a node.
            ' CreatedBy and ApprovedBy are not touched on update.
            strSQL = "update employeeTree set  firstName ='" & recTree.FirstName.Trim.Replace("'", "''") & "'" & _
                                             ", lastName ='" & recTree.LastName.Trim.Replace("'", "''") & "'" & _
                                             ",  email='" & recTree.Email.Trim.Replace("'", "''") & "'" & _
                                             ",  EmployeeID ='" & recTree.EmployeeID.Trim.Replace("'", "''") & "'" & _
                                             ",  Deleted = " & recTree.Deleted & _
                                             ",  DateOfBirth='" & Format(recTree.DateOfBirth, "yyyy-MM-dd") & "'" & _
                                             ",  Gender = " & recTree.Gender & " "

            ' Parent and Depth are written only when the parent changed. For example, moving from
            ' group 5 to group 8, which sits at depth 2, sets pnodeid 8 and depth 3.
            If idOldPnode <> recTree.PNodeID Then ' different 
               strSQL = strSQL & ", pnodeid = " & recTree.PNodeID & _
                        ",  Depth = " & GetDepthNode(recTree.PNodeID) + 1
            End If

            strSQL = strSQL & ", ModifiedBy = " & recTree.ModifiedBy & " where employeeTreeID = " & recTree.EmployeeTreeId
            ' From here on, iTotal holds the node id for both branches.
            iTotal = recTree.EmployeeTreeId
            cmdTree.CommandText = strSQL
            cmdTree.ExecuteNonQuery()
         End If

         ' after that save to Employee table (pathDBDetail)
         iEmpID = oDBDetail.ExecuteScalar("select count(*) from employee where employeeTreeID = " & iTotal)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(5, , oDBDetail.ErrMessage)
         End If

         ' Existence is checked through the shared oDBDetail handle, not the transaction. No
         ' detail row means insert; otherwise the row is updated by employeeTreeID.
         If iEmpID = 0 Then   ' employee detail not exist
            ' Only ReviewerID and ReviewerTitle are stored from recAdd; the reviewer name fields
            ' are not written. Dates go in as yyyy-MM-dd strings.
            strSQL = "insert into employee (employeeTreeID, ReviewForm, ReviewerID, ReviewerTitle, JobCode, " & _
                     "JobTitle, SalaryGrade, salary, salarycur, PayFreq, TaxStatus, Department, Division, LastReviewDate, " & _
                     "NextReviewDate, JDJOBNO, UDF1, UDF2, UDF3, UDF4) " & _
                     "values (" & iTotal & ", '" & _
                     recAdd.ReviewForm & "', " & _
                     recAdd.ReviewerID & ", '" & _
                     recAdd.ReviewerTitle.Trim.Replace("'", "''") & "', '" & _
                     recAdd.JobCode.Trim.Replace("'", "''") & "', '" & _
                     recAdd.JobTitle.Trim.Replace("'", "''") & "', '" & _
                     recAdd.SalaryGrade.Trim.Replace("'", "''") & "', " & _
                     recAdd.Salary & ", '" & _
                     recAdd.SalaryCur.Trim.Replace("'", "''") & "', '" & _
                     recAdd.PayFreq.Trim.Replace("'", "''") & "', '" & _
                     recAdd.taxstatus.Trim.Replace("'", "''") & "', '" & _
                     recAdd.department.Trim.Replace("'", "''") & "', '" & _
                     recAdd.division.Trim.Replace("'", "''") & "', '" & _
                     Format(recAdd.LastReviewDate, "yyyy-MM-dd") & "', '" & _
                     Format(recAdd.NextReviewDate, "yyyy-MM-dd") & "', " & _
                     recAdd.JDJobNo & ",'" & _
                     recAdd.UDF1.Trim.Replace("'", "''") & "', '" & _
                     recAdd.UDF2.Trim.Replace("'", "''") & "', '" & _
                     recAdd.UDF3.Trim.Replace("'", "''") & "', '" & _
                     recAdd.UDF4.Trim.Replace("'", "''") & "' )"

         Else
            ' The update rewrites every detail column from recAdd. Any field the caller did not
            ' load first, for example through GetEmployeeAdditionalRec, is overwritten with
            ' whatever recAdd holds.
            strSQL = "update employee set   ReviewForm = '" & recAdd.ReviewForm & "', " & _
                                            " ReviewerID = " & recAdd.ReviewerID & ", " & _
                                            " ReviewerTitle = '" & recAdd.ReviewerTitle.Replace("'", "''") & "', " & _
                                            " JobCode = '" & recAdd.JobCode.Trim.Replace("'", "''") & "', " & _
                                            " JobTitle = '" & recAdd.JobTitle.Trim.Replace("'", "''") & "', " & _
                                            " SalaryGrade ='" & recAdd.SalaryGrade.Trim.Replace("'", "''") & "', " & _
                                            " salary = " & recAdd.Salary & ", " & _
                                            " salarycur = '" & recAdd.SalaryCur.Trim.Replace("'", "''") & "', " & _
                                            " PayFreq = '" & recAdd.PayFreq.Trim.Replace("'", "''") & "', " & _
                                            " TaxStatus = '" & recAdd.taxstatus.Trim.Replace("'", "''") & "', " & _
                                            " Department = '" & recAdd.department.Trim.Replace("'", "''") & "', " & _
                                            " Division = '" & recAdd.division.Trim.Replace("'", "''") & "', " & _
                                            " LastReviewDate ='" & Format(recAdd.LastReviewDate, "yyyy-MM-dd") & "', " & _
                                            " NextReviewDate ='" & Format(recAdd.NextReviewDate, "yyyy-MM-dd") & "', " & _
                                            " JDJOBNO = " & recAdd.JDJobNo & ", " & _
                                            " UDF1 = '" & recAdd.UDF1.Trim.Replace("'", "''") & "', " & _
                                            " UDF2 = '" & recAdd.UDF2.Trim.Replace("'", "''") & "', " & _
                                            " UDF3 = '" & recAdd.UDF3.Trim.Replace("'", "''") & "', " & _
                                            " UDF4 = '" & recAdd.UDF4.Trim.Replace("'", "''") & "' " & _
                                            " where employeeTreeID = " & iTotal
         End If
         cmdDetail.CommandText = strSQL
         cmdDetail.ExecuteNonQuery()

         ' Save to table Reviewer
         If recTree.EmployeeTreeId > -1 Then
            ' A new record already has its identity by this point, so this delete also runs for it
            ' and finds nothing. Reviewers are then fully rewritten from dtReviewer.
            cmdDetail.CommandText = "delete from [Reviewer] where EmployeeTreeID = " & recTree.EmployeeTreeId
            cmdDetail.ExecuteNonQuery()
         End If

         ' insert Reviewer record iTotal = employeeTreeID
         loop_idx = 0
         iCategory = 0

         ' Seq numbers the reviewers 1, 2, 3 in dtReviewer order. ReviewType MANAGER or PEER sets
         ' the category; any other text keeps the previous row's category, or 0 for the first row.
         For Each r_Reviewer In dtReviewer.Rows
            If r_Reviewer("ReviewType") = "MANAGER" Then
               iCategory = ReviewCategory.Manager
            ElseIf r_Reviewer("ReviewType") = "PEER" Then
               iCategory = ReviewCategory.Peer
            End If

            loop_idx += 1

            cmdDetail.CommandText = "insert into [Reviewer] (EmployeeTreeID, Seq, ReviewerID, Category) " & _
                           "values (" & iTotal & ", " & loop_idx & ", " & r_Reviewer("EmployeeTreeID") & ", " & iCategory & ")"
            iEmpID = cmdDetail.ExecuteNonQuery
            ' Each insert must affect exactly one row. Anything else raises, and both transactions
            ' are rolled back.
            If iEmpID < 1 Then
               Err.Raise(402, , "No record 'Reviewer Information' inserted.")
            End If

            If iEmpID > 1 Then
               Err.Raise(402, , "To many records 'Reviewer Information' inserted.")
            End If
         Next r_Reviewer

         ' The tree transaction commits before the detail one.
         transTree.Commit()
         transDetail.Commit()

         ' The private connections are closed first, then the shared handles' connections are
         ' closed and reopened.
         cnTree.Close()
         cnDetail.Close()
         cnTree = Nothing
         cnDetail = Nothing
         oDBTree.Connection.Close()
         oDBDetail.Connection.Close()
         oDBTree.Connection.Open()
         oDBDetail.Connection.Open()

         Return True

      Catch ex As Exception
         ' Rollback errors are swallowed, so the original exception's message is the one that
         ' lands in _errMsg.
         Try
            If Not transTree Is Nothing Then
               transTree.Rollback()
            End If
            If Not transDetail Is Nothing Then
               transDetail.Rollback()
            End If
         Catch exr3 As Exception
            loop_idx_det = 0
         End Try

         _errMsg = ex.Message
         Return False
      Finally
         ' Closing a private connection also rolls back any transaction still pending on it.
         If Not cnTree Is Nothing Then cnTree.Close()
         If Not cnDetail Is Nothing Then cnDetail.Close()
      End Try
   End Function
   Public Function UpdateReviewDate(ByVal EmployeeTreeID As Long _
                                    , ByVal LastReviewDate As Date _
                                    , ByVal NextReviewDate As Date) As Boolean
      _errMsg = ""

      Dim strSQL As String

      Try
         ' Dates use the #...# literal form with yyyy-MM-dd, unlike the quoted strings in
         ' SaveEmployee. Only the detail row is touched.
         strSQL = "update employee set lastReviewDate = #" & Format(LastReviewDate, "yyyy-MM-dd") & "#," & _
                                      "  nextReviewDate = #" & Format(NextReviewDate, "yyyy-MM-dd") & "#" & _
                                      " where employeeTreeID = " & EmployeeTreeID

         oDBDetail.ExecuteScalar(strSQL)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(400, , oDBDetail.ErrMessage)
         End If

         Return True
      Catch ex As Exception
         _errMsg = ex.Message
         Return False
      End Try


   End Function
   Public Function GetDistinctDepartment(ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Dim oTblDistinct As DataTable
      Dim newRow As DataRow
      Try
         oTbl = New DataTable
         oTbl.Columns.Add(New DataColumn("Department", Type.GetType("System.String")))

         ' Copies the sorted distinct values into a fresh single-column table named after the
         ' field.
         oTblDistinct = oDBDetail.GetDataTable("select distinct Department from Employee order by 1")
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(400, , oDBDetail.ErrMessage)
         End If

         For Each oRow As DataRow In oTblDistinct.Rows
            newRow = oTbl.NewRow
            newRow("Department") = oRow("Department")
            oTbl.Rows.Add(newRow)
         Next oRow

         oTblDistinct = Nothing

         Return True

      Catch ex As Exception

         _errMsg = ex.Message
         Return False

      End Try

   End Function
   Public Function GetDistinctDivision(ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Dim oTblDistinct As DataTable
      Dim newRow As DataRow
      Try
         oTbl = New DataTable
         oTbl.Columns.Add(New DataColumn("Division", Type.GetType("System.String")))

         ' Same approach as GetDistinctDepartment, keyed on Division.
         oTblDistinct = oDBDetail.GetDataTable("select distinct Division from Employee order by 1")
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(400, , oDBDetail.ErrMessage)
         End If

         For Each oRow As DataRow In oTblDistinct.Rows
            newRow = oTbl.NewRow
            newRow("Division") = oRow("Division")
            oTbl.Rows.Add(newRow)
         Next oRow

         oTblDistinct = Nothing

         Return True

      Catch ex As Exception

         _errMsg = ex.Message
         Return False

      End Try

   End Function

   Public Function GetEmployeeByDept( _
         ByVal DeptID As String _
         , ByRef oTbl As DataTable) As Boolean

      _errMsg = ""

      Dim oTblDist As DataTable
      Dim strSQL As String

      Try
         oTblDist = Nothing
         oTbl = New DataTable
         ' Matching takes two steps because department is in the detail database and names are in
         ' the tree database. Ids are collected from the detail table, then joined into an IN list
         ' for the tree query. The department match ignores case and surrounding spaces.
         strSQL = "select employeeTreeID from employee where ucase(department) = '" & DeptID.ToUpper.Trim.Replace("'", "''") & "'"
         ' A blank DeptID skips the filter and lists every Employee node, deleted ones included.
         If DeptID.Trim = "" Then
            strSQL = "select employeeTreeID, employeeID, rtrim(LastName)+', ' + FirstName as FullName, FirstName, LastName, email, DateOfBirth " & _
               "from employeeTree where ucase(nodetype) = 'EMPLOYEE'"
         Else

            ' get employeeTree
            oTblDist = oDBDetail.GetDataTable(strSQL)
            If oDBDetail.ErrMessage.Trim <> "" Then
               Err.Raise(400, , oDBDetail.ErrMessage)
            End If

            strSQL = ""
            ' Builds a comma list: ids 4, 9 and 12 give "4, 9, 12".
            For Each r As DataRow In oTblDist.Rows
               strSQL = strSQL & IIf(strSQL.Trim = "", "", ", ") & r("employeeTreeID")
            Next r
            strSQL = "select employeeTreeID, employeeID, rtrim(LastName)+', ' + FirstName as FullName, FirstName, LastName, email, DateOfBirth " & _
   "from employeeTree  where " & IIf(strSQL = "", "1 = 0", "employeeTreeID in (" & strSQL & ")")
         End If

         oTbl = oDBTree.GetDataTable(strSQL)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(400, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception

         _errMsg = ex.Message
         Return False

      End Try

   End Function
   Public Function GetEmployeeByDiv( _
         ByVal DivID As String _
         , ByRef oTbl As DataTable) As Boolean

      _errMsg = ""

      Dim oTblDist As DataTable
      Dim strSQL As String

      Try
         oTblDist = Nothing
         oTbl = New DataTable
         ' Same two-step lookup as GetEmployeeByDept, keyed on division. A blank DivID lists every
         ' Employee node.
         strSQL = "select employeeTreeID from employee where ucase(division) = '" & DivID.ToUpper.Trim.Replace("'", "''") & "'"
         If DivID.Trim = "" Then
            strSQL = "select employeeTreeID, employeeID, rtrim(LastName)+', ' + FirstName as FullName, FirstName, LastName, email, DateOfBirth " & _
              "from employeeTree where ucase(nodetype)='EMPLOYEE'"
         Else
            ' get employeeTree
            oTblDist = oDBDetail.GetDataTable(strSQL)
            If oDBDetail.ErrMessage.Trim <> "" Then
               Err.Raise(400, , oDBDetail.ErrMessage)
            End If

            strSQL = ""
            For Each r As DataRow In oTblDist.Rows
               strSQL = strSQL & IIf(strSQL.Trim = "", "", ", ") & r("employeeTreeID")
            Next r

            strSQL = "select employeeTreeID, employeeID, rtrim(LastName)+', ' + FirstName as FullName, FirstName, LastName, email, DateOfBirth " & _
   "from employeeTree  where " & IIf(strSQL = "", "1 = 0", "employeeTreeID in (" & strSQL & ")")
         End If

         oTbl = oDBTree.GetDataTable(strSQL)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(400, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception

         _errMsg = ex.Message
         Return False

      End Try

   End Function
   Public Function DeleteEmployee(ByVal EmployeeTreeID As Long) As Boolean
      _errMsg = ""

      Try
         ' Soft delete: only the DELETED flag is set, and the detail and Reviewer rows stay.
         ' SaveEmployee with Deleted False brings the node back.
         oDBTree.ExecuteNonQuery("update EmployeeTree set [DELETED] = TRUE where employeeTreeID = " & EmployeeTreeID)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBTree.ErrMessage)
         End If

         Return True

      Catch ex As Exception

         _errMsg = ex.Message
         Return False

      End Try

   End Function
   Public Function GetDataReportTo(ByVal empTreeID As Integer _
                              , ByRef oTbl As DataTable) As Boolean
      _errMsg = ""

      Dim oTblDetail As DataTable
      Dim newRow As DataRow
      Dim oTblNew As DataTable
      Try
         oTbl = New DataTable
         oTbl.Columns.Add(New DataColumn("EmployeeTreeID", Type.GetType("System.Int32")))
         ' Rows are built in a clone and copied at the end. On an exception, oTbl keeps its schema
         ' with all rows cleared.
         oTblNew = oTbl.Clone

         ' Finds every employee who lists empTreeID as a Manager-category reviewer, skipping a row
         ' where the employee reviews themself.
         oTblDetail = oDBDetail.GetDataTable("select EmployeeTreeID from Reviewer where ReviewerID = " & empTreeID & " and Category = " & ReviewCategory.Manager)
         ' If the query reports an error, the loop is skipped and an empty table comes back with
         ' True.
         If oDBDetail.ErrMessage.Trim = "" Then
            For Each rowAgain As DataRow In oTblDetail.Rows
               If rowAgain("employeeTreeID") <> empTreeID Then
                  newRow = oTblNew.NewRow
                  newRow("EmployeeTreeID") = rowAgain("EmployeeTreeID")
                  oTblNew.Rows.Add(newRow)
               End If
            Next
         End If

         oTbl = oTblNew.Copy
         Return True

      Catch ex As Exception
         _errMsg = ex.Message
         oTbl.Rows.Clear()
         Return False
      End Try

   End Function
   Public Function GetLastReviewDate(ByVal EmpID As Integer _
                                       , ByVal formatDate As String) As String
      _errMsg = ""

      Dim dtReview As Date
      Dim strDate As String = ""

      Try
         dtReview = oDBDetail.ExecuteScalar("select LastReviewDate from employee where employeeTreeID = " & EmpID)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBDetail.ErrMessage)
         End If

         ' The placeholder date that a default RecEmpAdd carries into SaveEmployee displays as
         ' "N/A". Other dates use the caller's format, e.g. "dd/MM/yyyy". Any failure returns "**
         ' ERROR **" instead of throwing.
         If dtReview = CDate("1900-01-01") Then
            strDate = "N/A"
         Else
            strDate = Format(dtReview, formatDate)
         End If

      Catch ex As Exception
         _errMsg = ex.Message
         strDate = "** ERROR **"
      End Try

      Return strDate

   End Function
   Public Function GetNextReviewDate(ByVal EmpID As Integer _
                                       , ByVal formatDate As String) As String
      _errMsg = ""

      Dim dtReview As Date
      Dim strDate As String = ""

      Try
         dtReview = oDBDetail.ExecuteScalar("select NextReviewDate from employee where employeeTreeID = " & EmpID)
         If oDBDetail.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBDetail.ErrMessage)
         End If

         ' Same rules as GetLastReviewDate, applied to NextReviewDate.
         If dtReview = CDate("1900-01-01") Then
            strDate = "N/A"
         Else
            strDate = Format(dtReview, formatDate)
         End If

      Catch ex As Exception
         _errMsg = ex.Message
         strDate = "** ERROR **"
      End Try

      Return strDate

   End Function

   Public Function TotalActiveEmployee(Optional ByVal exceptEmpTreeID As Integer = -1) As Integer
      Dim cntTot As Integer = -1
      Dim strQuery As String

      Try
         strQuery = ""
         ' A negative exceptEmpTreeID counts all non-deleted employees; a non-negative one leaves
         ' that node out. The method returns -1 on failure.
         If exceptEmpTreeID < 0 Then
            strQuery = "select count(*) from employeeTree where NodeType='Employee' and [Deleted]=FALSE "
         Else
            strQuery = "select count(*) from employeeTree where NodeType='Employee' and [Deleted]=FALSE" & _
                     " and employeeTreeID <> " & exceptEmpTreeID
         End If
         cntTot = oDBTree.ExecuteScalar(strQuery)
         If oDBTree.ErrMessage.Trim <> "" Then
            Err.Raise(402, , oDBTree.ErrMessage)
         End If

      Catch ex As Exception
         _errMsg = ex.Message
      End Try

      Return cntTot

   End Function
   ''' <summary>
   ''' CountTotalManager
   ''' </summary>
   ''' <param name="isActiveOnly">True: count all active manager only,"False": count all manager</param>
   ''' <param name="strConfigPath">Config file database path</param>
   ''' <param name="employeeTreeID">Manager left out of the count</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Function CountTotalManager(ByVal isActiveOnly As Boolean, ByVal strConfigPath As String, ByVal employeeTreeID As Long) As Integer

      Dim totManager As Integer = -1
      Dim oDB As clsDatabase
      Dim oTblUserConfig As DataTable, oTblDefEmpID As DataTable
      Dim strQ As String = ""
      Dim isExist As Integer
      Dim defEmployeeID As Integer

      oTblUserConfig = New DataTable
      oTblDefEmpID = New DataTable
      oDB = Nothing

      Try
         _errMsg = ""

         ' Opens a third, short-lived database from strConfigPath. The Finally block closes it
         ' whether or not counting succeeds.
         oDB = New clsDatabase(strConfigPath, "ADMIN", "", "")

         ' Config rows with code 2 and value '1' are the candidates, and each names a userID.
         strQ = "select * from mstUserConfig where [code]=2 and [value]='1'"
         oTblUserConfig = oDB.GetDataTable(strQ)
         If oDB.ErrMessage.Trim <> "" Then
            Err.Raise(404, , oDB.ErrMessage)
         End If

         totManager = 0
         For Each rowChk As DataRow In oTblUserConfig.Rows

            defEmployeeID = 0

            ' A userID with no mstUserID row is skipped. Otherwise its EmployeeTreeID must exist
            ' in employeeTree, and be non-deleted when isActiveOnly, to be counted; the node given
            ' by employeeTreeID is left out. For example, three candidates with one unmapped, one
            ' equal to employeeTreeID and one valid give 1.
            strQ = "select EmployeeTreeID from mstUserID where userID = '" & rowChk("userID").ToString.Trim.Replace("'", "''") & "'"
            oTblDefEmpID = oDB.GetDataTable(strQ)
            If oTblDefEmpID.Rows.Count > 0 Then
               defEmployeeID = oTblDefEmpID.Rows(0)("EmployeeTreeID")
               strQ = "select count(firstName) from EmployeeTree where employeeTreeID = " & defEmployeeID
               If isActiveOnly Then
                  strQ = strQ & " and [Deleted]=FALSE"
               End If
               isExist = oDBTree.ExecuteScalar(strQ)
               If isExist = 1 Then
                  If employeeTreeID <> defEmployeeID Then ' not myself
                     totManager = totManager + 1
                  End If
               End If
            End If

         Next rowChk

      Catch ex As Exception
         ' -1 on any failure lets callers tell an error from a count of zero.
         totManager = -1
         _errMsg = ex.Message
      Finally
         oTblUserConfig = Nothing
         oTblDefEmpID = Nothing
         If Not oDB Is Nothing Then
            If Not oDB.Connection.State = ConnectionState.Closed Then
               Try
                  oDB.Connection.Close()
               Catch exClose As Exception
                  ' skip
               End Try
            End If
            oDB = Nothing
         End If
      End Try

      Return totManager

   End Function
#End Region

#Region "Structure"
   ''' <summary>
   ''' Employee record
   ''' </summary>
   ''' <remarks></remarks>
   Public Structure RecEmpTree
      ''' <summary>
      ''' -1 tells SaveEmployee to insert a new node. After the insert it holds the new id.
      ''' </summary>
      Public EmployeeTreeId As Integer
      ''' <summary>
      ''' Filled by GetEmployeeTreeData with the parent node's GroupName; SaveEmployee never writes
      ''' it.
      ''' </summary>
      Public GroupName As String
      Public EmployeeID As String
      Public FirstName As String
      Public LastName As String
      Public Email As String
      Public DateOfBirth As Date
      ''' <summary>
      ''' True when the column is null on read. SaveEmployee stores it as the Boolean's text.
      ''' </summary>
      Public Gender As Boolean
      ''' <summary>
      ''' The parent's depth plus one. SaveEmployee recomputes it when the parent changes.
      ''' </summary>
      Public Depth As Integer
      Public NodeOrder As Integer
      Public PNodeID As Integer
      ''' <summary>
      ''' Written as 'Group' by AddGroup and as 'Employee' by SaveEmployee.
      ''' </summary>
      Public NodeType As String
      Public CreatedBy As Integer
      Public ModifiedBy As Integer
      Public ApprovedBy As Integer
      ''' <summary>
      ''' Soft-delete flag, written back by SaveEmployee on update.
      ''' </summary>
      Public Deleted As Boolean
   End Structure
   Public Structure RecEmpAdd
      Public EmployeeTreeID As Integer
      Public ReviewForm As Integer
      ''' <summary>
      ''' -1 when no reviewer is set. GetEmployeeAdditionalRec resolves it to names through
      ''' employeeTree.
      ''' </summary>
      Public ReviewerID As Integer
      ''' <summary>
      ''' Filled only by GetEmployeeAdditionalRec; SaveEmployee does not store this or
      ''' ReviewerFirstName.
      ''' </summary>
      Public ReviewerLastName As String
      Public ReviewerFirstName As String
      Public ReviewerTitle As String
      Public JobCode As String
      Public JobTitle As String
      Public SalaryGrade As String
      Public Salary As Long
      Public SalaryCur As String
      Public PayFreq As String
      Public taxstatus As String
      Public department As String
      Public division As String
      ''' <summary>
      ''' The placeholder date in either review field means never set, and the getters show it as
      ''' N/A.
      ''' </summary>
      Public LastReviewDate As Date
      Public NextReviewDate As Date
      Public JDJobNo As Integer
      Public UDF1 As String
      Public UDF2 As String
      Public UDF3 As String
      Public UDF4 As String
   End Structure

#End Region

End Class
