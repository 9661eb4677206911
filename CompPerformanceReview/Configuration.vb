Public Class Configuration
    Public Enum EnumSource
        Core = 1
        Supplied = 2
    End Enum
    ''' <summary>
    ''' Database helper that every method in this class queries through. The constructor creates it;
    ''' its ErrMessage property is read after a call to decide whether that call failed.
    ''' </summary>
    Private oDB As clsDatabase
    Private _cnStr As String = ""
    ''' <summary>
    ''' Last error for the whole class. Nearly every public method clears it on entry and sets it on
    ''' failure, so it only describes the most recent call. Callers read it through ErrMessage right
    ''' after a method returns False.
    ''' </summary>
    Private _errMsg As String = ""
    Private _dbPath As String = ""

    ''' <summary>
    ''' Reminder options in memory. Filled with defaults by the constructor, loaded from the
    ''' REMINDER group by GetPropertyReminder, and written back by UpdateReminder.
    ''' </summary>
    Private _Reminder As PropertyReminder = Nothing
    ''' <summary>
    ''' Company settings in memory. Filled with defaults by the constructor, loaded from the
    ''' CONFIGURATION group by GetConfiguration(), and written back by SaveConfigAndReminder.
    ''' </summary>
    Private _Configuration As ConfigurationRecord = Nothing

    ''' <summary>
    ''' These six tables cache the status, category and group lists from INICONFIG.
    ''' GetConfiguration() fills them with CODE, DESC and DEFAULT columns. The Tbl properties expose
    ''' copies of them, and the Save methods write them back.
    ''' </summary>
    Private _dtStsReview As New DataTable
    Private _dtStsLog As New DataTable
    Private _dtStsGoal As New DataTable
    Private _dtLogCat As New DataTable
    Private _dtGoalCat As New DataTable
    Private _dtLogGroup As New DataTable

    Public ReadOnly Property Database() As clsDatabase
        Get
            Return oDB
        End Get
    End Property
    Public ReadOnly Property ConnectionStr() As String
        Get
            Return _cnStr
        End Get
    End Property
    ''' <summary>
    ''' The path given to the constructor. It stays empty when that path was blank.
    ''' </summary>
    Public ReadOnly Property dbPath() As String
        Get
            Return _dbPath
        End Get
    End Property

    ''' <summary>
    ''' Prefixes the message with "[Configuration] " so callers can tell which layer raised it. An
    ''' empty or all-space message gives "", so a plain empty-string test on the result means
    ''' success.
    ''' </summary>
    Public ReadOnly Property ErrMessage() As String
        Get
            Return IIf(_errMsg.Trim = "", "", "[Configuration] " & _errMsg)
        End Get
    End Property

#Region "  GENERAL  "
    ''' <summary>
    ''' Reads and writes CONFIGURATION code 1 directly in the database, not the cached record. The
    ''' setter also updates _Configuration.BusinessName, but only when the update left no error.
    ''' This keeps a later SaveConfigAndReminder from writing the old name back.
    ''' </summary>
    Public Property CompanyName() As String
        Get
            Return GetConfiguration(1)
        End Get
        Set(ByVal value As String)
            SaveConfiguration(value, 1)
            If ErrMessage.Trim = "" Then
                _Configuration.BusinessName = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes CONFIGURATION code 5 directly. Unlike CompanyName, the setter leaves
    ''' _Configuration.FormatDate unchanged, so the cached record keeps its old value until
    ''' GetConfiguration() reloads it.
    ''' </summary>
    Public Property FormatDate() As String
        Get
            Return GetConfiguration(5)
        End Get
        Set(ByVal value As String)
            SaveConfiguration(value, 5)
        End Set
    End Property
    ''' <summary>
    ''' REVIEWMODE code 1 holds the numeric mode and code 2 holds its text. CInt raises if the
    ''' stored text is not numeric. This property has no Try, so that exception reaches the caller.
    ''' </summary>
    Public ReadOnly Property ReviewMode() As Integer
        Get
            Return CInt(GetDataConfig("REVIEWMODE", 1))
        End Get
    End Property
    Public ReadOnly Property ReviewModeDesc() As String
        Get
            Return GetDataConfig("REVIEWMODE", 2)
        End Get
    End Property
    ''' <summary>
    ''' PropertyReminder is a structure, so Get hands back a copy. To change an option, a caller
    ''' must read the value, change the copy and assign it back, and only then call
    ''' SavePropertyReminder or SaveConfigAndReminder.
    ''' </summary>
    Public Property Reminder() As PropertyReminder
        Get
            Return _Reminder
        End Get
        Set(ByVal value As PropertyReminder)
            _Reminder = value
        End Set
    End Property
    ''' <summary>
    ''' Same copy rule as Reminder: edit a local ConfigurationRecord and assign it back before
    ''' calling SaveConfigAndReminder, or the edit is lost.
    ''' </summary>
    Public Property Configuration() As ConfigurationRecord
        Get
            Return _Configuration
        End Get
        Set(ByVal value As ConfigurationRecord)
            _Configuration = value
        End Set
    End Property
#End Region

#Region "   Product Configuration "
    ''' <summary>
    ''' Get returns a copy, so edits a caller makes to it are not saved until the edited table is
    ''' assigned back here. Set also stores a copy, so later changes to the caller's table do not
    ''' leak in. Assigning Nothing raises, because value.Copy is called on it.
    ''' </summary>
    Public Property TblReviewStatus() As DataTable
        Get
            Return _dtStsReview.Copy
        End Get
        Set(ByVal value As DataTable)
            ' Clearing the old table first only empties the replaced instance. Any copy handed out
            ' earlier by Get is a separate table and keeps its rows.
            _dtStsReview.Rows.Clear()
            _dtStsReview = value.Copy
        End Set
    End Property
    Public Property TblLogGroup() As DataTable
        Get
            Return _dtLogGroup.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtLogGroup.Rows.Clear()
            _dtLogGroup = value.Copy
        End Set
    End Property
    Public Property TblLogStatus() As DataTable
        Get
            Return _dtStsLog.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtStsLog.Rows.Clear()
            _dtStsLog = value.Copy
        End Set
    End Property
    Public Property TblLogCategory() As DataTable
        Get
            Return _dtLogCat.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtLogCat.Rows.Clear()
            _dtLogCat = value.Copy
        End Set
    End Property
    Public Property TblGoalStatus() As DataTable
        Get
            Return _dtStsGoal.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtStsGoal.Rows.Clear()
            _dtStsGoal = value.Copy
        End Set
    End Property
    Public Property TblGoalCategory() As DataTable
        Get
            Return _dtGoalCat.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtGoalCat.Rows.Clear()
            _dtGoalCat = value.Copy
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Opens the helper for the given database path, then sets in-memory defaults that
    ''' GetPropertyReminder and GetConfiguration() later overwrite with stored values. A helper
    ''' error is copied into _errMsg, but construction still continues.
    ''' </summary>
    Public Sub New(ByVal vdbConfigPath As String)
        ' A blank path returns before oDB is created and before any defaults are set. The
        ' structures then keep zero values and Nothing strings, and any later member that touches
        ' oDB raises.
        If vdbConfigPath.Trim = "" Then
            _errMsg = "DB Path must be filled ..!"
            Exit Sub
        End If

        _dbPath = vdbConfigPath

        If oDB Is Nothing Then
            oDB = New clsDatabase(_dbPath, "ADMIN", "", "")
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
            End If
        End If

        ' Default reminder values: review and log reminders on, both colours 0, sort option 1, and
        ' a period of 30. A REMINDER row that GetPropertyReminder finds replaces the matching
        ' value.
        _Reminder.cbReview = True
        _Reminder.cbLog = True
        _Reminder.dueColor = 0
        _Reminder.futureColor = 0
        _Reminder.sortOption = 1
        _Reminder.ReminderPeriod = 30

        _Configuration.BusinessName = ""
        _Configuration.BusinessNameAlignment = 0

        ' Fields not set here, such as lenSeqEmployee, isIncludeYrMth and EmployeeListOrder, stay
        ' at 0 or False. If SaveConfigAndReminder runs before GetConfiguration(), those zero
        ' values are what it writes.
        _Configuration.FormatDate = "yyyy-MM-dd"

        _Configuration.LogoAlignment = 0
        _Configuration.LogoPath = ""

        _Configuration.strDtEmpListFrom = ""
        _Configuration.strDtEmpListTo = ""
        _Configuration.isIgnoreZero = False

        _Configuration.isAutoNumberEmployee = False
        _Configuration.PrefixEmpNumber = ""

        _Configuration.IsViewEmployeeSupportText = False
        _Configuration.IsViewFormResult = False

        _Configuration.EmpUserDefinedText1 = ""
        _Configuration.EmpUserDefinedText2 = ""
        _Configuration.EmpUserDefinedText3 = ""
        _Configuration.EmpUserDefinedText4 = ""
    End Sub

    ''' <summary>
    ''' Value type that mirrors INICONFIG group REMINDER. In field order, the fields are codes 1 to
    ''' 6, which is how GetPropertyReminder reads them and UpdateReminder writes them.
    ''' </summary>
    Public Structure PropertyReminder
        Public cbReview As Boolean
        Public cbLog As Boolean
        Public dueColor As Double
        Public futureColor As Double
        Public sortOption As Integer
        Public ReminderPeriod As Integer
    End Structure

    ''' <summary>
    ''' Value type that mirrors INICONFIG group CONFIGURATION. In declaration order, the fields map
    ''' to codes 1 to 14 and then 16 to 20. Code 15 has no field, and GetConfiguration() and
    ''' SaveConfigAndReminder both skip it.
    ''' </summary>
    Public Structure ConfigurationRecord
        Public BusinessName As String
        Public BusinessNameAlignment As Integer
        Public LogoPath As String
        Public LogoAlignment As Integer
        Public FormatDate As String
        Public strDtEmpListFrom As String
        Public strDtEmpListTo As String
        Public isIgnoreZero As Boolean
        Public isAutoNumberEmployee As Boolean
        Public PrefixEmpNumber As String
        Public isIncludeYrMth As Boolean
        Public lenSeqEmployee As Integer
        Public IsViewEmployeeSupportText As Boolean
        Public IsViewFormResult As Boolean
        Public EmployeeListOrder As Short ' 0 : Ascending, 1 : Decending by EmployeeID
        Public EmpUserDefinedText1 As String
        Public EmpUserDefinedText2 As String
        Public EmpUserDefinedText3 As String
        Public EmpUserDefinedText4 As String
    End Structure

#Region "  master sections "
    ''' <summary>
    ''' Like the other public methods, it returns True or False and leaves the reason in ErrMessage.
    ''' It has no ErrMessage check of its own, so only an exception from the lookup counts as
    ''' failure.
    ''' </summary>
    Public Function GetSubSection(ByVal id As Integer, ByVal subID As Integer, ByRef desc As String) As Boolean
        _errMsg = ""
        Try
            desc = CStr(oDB.ExecuteScalar("select SubSectionName from SubSections where SectionID=" & id & " and subSectionID=" & subID))

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' A SectionID of 0 or below, including the default -1, returns every section. Sorting by
    ''' section name happens only on request; otherwise rows come back in the database's own order.
    ''' </summary>
    Public Function GetListMasterSection(ByRef oTbl As DataTable, Optional ByVal isSortAscending As Boolean = False, Optional ByVal SectionID As Integer = -1) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String
            strSQL = "select * from sections"

            If SectionID > 0 Then
                strSQL &= " where sectionID = " & SectionID
            End If
            If isSortAscending Then
                strSQL &= " order by [section]"
            End If

            oTbl = New DataTable
            oTbl = oDB.GetDataTable(strSQL)
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Negative ids are rejected before any query. Desc is reset first, so a failed lookup leaves
    ''' it empty.
    ''' </summary>
    Public Function GetSectionDescription(ByVal id As Integer, ByRef Desc As String) As Boolean
        _errMsg = ""
        Try
            If id < 0 Then Err.Raise(1, , "ID should be greater than ZERO")

            Desc = ""
            Desc = oDB.ExecuteScalar("select [section] from [Sections] where [SectionID] = " & id)
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' An id of 0 inserts a new section; any other id updates that section's name and supplied
    ''' value. The description is trimmed, and single quotes are doubled so the text fits inside the
    ''' SQL literal.
    ''' </summary>
    Public Function SaveMasterSection(ByVal id As Integer, ByVal Desc As String, ByVal Supplied As String) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String = ""
            If id = 0 Then
                strSQL = "insert into [sections] ([section], supplied) values ('" & Desc.Trim.Replace("'", "''") & "', '" & Supplied.Replace("'", "''") & "')"
            Else
                strSQL = "update [sections] set [section] = '" & Desc.Trim.Replace("'", "''") & "', supplied ='" & Supplied.Trim.Replace("'", "''") & "'  where sectionID = " & id
            End If

            ' The helper's ExecuteNonQuery returns False on failure. Err.Raise turns that into an
            ' exception so the shared Catch records the helper's message.
            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function

#End Region

#Region "   master fields "
    ''' <summary>
    ''' Returns every field, sorted by name only when isSortAscending is True.
    ''' </summary>
    Public Function GetListMasterFields(ByRef oTbl As DataTable, Optional ByVal isSortAscending As Boolean = False) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String
            strSQL = "select * from [fields]"
            If isSortAscending Then
                strSQL &= " order by Field"
            End If

            oTbl = New DataTable
            oTbl = oDB.GetDataTable(strSQL)
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    Public Function GetFieldDescription(ByVal id As Integer, ByRef Desc As String) As Boolean
        _errMsg = ""
        Try
            If id < 0 Then Err.Raise(1, , "ID should be greater than ZERO")

            Desc = ""
            Desc = oDB.ExecuteScalar("select [field] from [fields] where FieldID = " & id)
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same insert-or-update split as SaveMasterSection: an id of 0 inserts, any other id renames
    ''' that FieldID.
    ''' </summary>
    Public Function SaveMasterFields(ByVal id As Integer, ByVal Desc As String) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String = ""
            If id = 0 Then
                strSQL = "insert into [fields] ([field]) values ('" & Desc.Trim.Replace("'", "''") & "')"
            Else
                strSQL = "update [fields] set [field] = '" & Desc.Trim.Replace("'", "''") & "'  where FieldID = " & id
            End If

            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
#End Region

#Region "   master rating "
    ''' <summary>
    ''' With the default -1 it returns all ratings unsorted. Any other value returns only that
    ''' rating's texts, ordered by RatingText.
    ''' </summary>
    Public Function GetListMasterRating(ByRef oTbl As DataTable, Optional ByVal Rating As Integer = -1) As Boolean
        _errMsg = ""
        Try
            oTbl = New DataTable
            If Rating = -1 Then
                oTbl = oDB.GetDataTable("select * from [Ratings]")
            Else
                oTbl = oDB.GetDataTable("select * from [Ratings] where Rating=" & Rating & " order by RatingText")
            End If
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' A rating is identified by the pair of its number and its text, so one number can have
    ''' several texts. The text is trimmed before the exact match. isExist is set only when the
    ''' count query succeeds.
    ''' </summary>
    Public Function isRatingExist(ByVal id As Integer, ByVal RatingText As String, ByRef isExist As Boolean) As Boolean
        _errMsg = ""
        Try
            If id < 0 Then Err.Raise(1, , "ID should be greater than ZERO")
            If RatingText.Trim = "" Then Err.Raise(1, , "Desc can not be blank !")

            Dim RecCount As Integer
            RecCount = CInt(oDB.ExecuteScalar("select count(*) from Ratings where rating=" & id & " and RatingText='" & RatingText.Trim.Replace("'", "''") & "'"))
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If

            If RecCount = 0 Then
                isExist = False
            Else
                isExist = True
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Insert-or-update keyed on rating number plus the old text. Renaming a text therefore needs
    ''' the old text to locate the row. Passing an empty old text always inserts.
    ''' </summary>
    Public Function SaveMasterRatings(ByVal id As Integer, ByVal oldRatingText As String, ByVal newRatingText As String, ByVal Supplied As Boolean) As Boolean
        _errMsg = ""
        Try
            Dim flgExist As Boolean = False

            ' If the existence check fails, its message is already in _errMsg. Returning here
            ' keeps that message, because the Catch below is not reached.
            If Not oldRatingText.Trim = "" Then
                If Not isRatingExist(id, oldRatingText, flgExist) Then
                    Return False
                End If
            Else
                flgExist = False
            End If

            Dim strSQL As String = ""
            If Not flgExist Then
                ' Supplied is a Boolean joined into the SQL, so it appears in the statement as the
                ' word True or False.
                strSQL = "insert into [Ratings] ([Rating], RatingText, Supplied) values (" & id & ", '" & newRatingText.Trim.Replace("'", "''") & "', " & Supplied & " )"
            Else
                strSQL = "update [Ratings] set ratingText = '" & newRatingText.Trim.Replace("'", "''") & "', [Supplied] = " & Supplied & " where [Rating] = " & id & " and ratingText='" & oldRatingText.Trim.Replace("'", "''") & "'"

            End If

            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function

#End Region

#Region "   master Elements "
    ''' <summary>
    ''' Turns the single AlternateElements row for an element and type into a one-column table of
    ''' its alternate names, sorted alphabetically. With no row, the caller gets the empty table
    ''' with just its column.
    ''' </summary>
    Public Function GetAlternateElament(ByVal id As Integer, ByVal stype As String, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oTbl = New DataTable
            ' The column is added before the lookup, so even the empty result has the Alternate
            ' column that callers bind to.
            oTbl.Columns.Add(New DataColumn("Alternate", System.Type.GetType("System.String")))

            Dim otblRes As DataTable = oDB.GetDataTable("select * from AlternateElements where ElementID=" & id & " and elementType='" & stype.Replace("'", "''") & "'")
            If otblRes.Rows.Count = 0 Then
                Return True
            End If

            Dim alterStr(0) As String
            Dim xx As Integer = 0
            Dim r As DataRow = otblRes.Rows(0)
            ' Alternate1 is taken without a null test, so a DBNull there raises and the method
            ' returns False. Alternate2 to Alternate8 are added only when they are not null and
            ' not blank.
            alterStr.SetValue(CStr(r("Alternate1")), 0)
            If Not IsDBNull(r("Alternate2")) Then
                If Not r("Alternate2").ToString.Trim = "" Then
                    xx += 1
                    ' The array grows by one slot for each accepted alternate. For example, if
                    ' Alternate1 and Alternate2 are filled and Alternate3 is blank, xx ends at 1
                    ' and the array holds two names.
                    ReDim Preserve alterStr(xx)
                    alterStr.SetValue(CStr(r("Alternate2")), xx)
                End If
            End If
            If Not IsDBNull(r("Alternate3")) Then
                If Not r("Alternate3").ToString.Trim = "" Then
                    xx += 1
                    ReDim Preserve alterStr(xx)
                    alterStr.SetValue(CStr(r("Alternate3")), xx)
                End If
            End If
            If Not IsDBNull(r("Alternate4")) Then
                If Not r("Alternate4").ToString.Trim = "" Then
                    xx += 1
                    ReDim Preserve alterStr(xx)
                    alterStr.SetValue(CStr(r("Alternate4")), xx)
                End If
            End If
            If Not IsDBNull(r("Alternate5")) Then
                If Not r("Alternate5").ToString.Trim = "" Then
                    xx += 1
                    ReDim Preserve alterStr(xx)
                    alterStr.SetValue(CStr(r("Alternate5")), xx)
                End If
            End If
            If Not IsDBNull(r("Alternate6")) Then
                If Not r("Alternate6").ToString.Trim = "" Then
                    xx += 1
                    ReDim Preserve alterStr(xx)
                    alterStr.SetValue(CStr(r("Alternate6")), xx)
                End If
            End If
            If Not IsDBNull(r("Alternate7")) Then
                If Not r("Alternate7").ToString.Trim = "" Then
                    xx += 1
                    ReDim Preserve alterStr(xx)
                    alterStr.SetValue(CStr(r("Alternate7")), xx)
                End If
            End If
            If Not IsDBNull(r("Alternate8")) Then
                If Not r("Alternate8").ToString.Trim = "" Then
                    xx += 1
                    ReDim Preserve alterStr(xx)
                    alterStr.SetValue(CStr(r("Alternate8")), xx)
                End If
            End If

            ' Sorting happens after collection, so the output order is alphabetical and does not
            ' follow the Alternate1 to Alternate8 column order.
            Array.Sort(alterStr)

            Dim iRow As DataRow
            For xx = 0 To alterStr.Length - 1
                iRow = oTbl.NewRow
                iRow.Item("Alternate") = alterStr.GetValue(xx)

                oTbl.Rows.Add(iRow)
            Next
            r = Nothing
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    Public Function GetListMasterElementsAll(ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select * from [Elements]")
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns only the columns the design screen needs, ordered by name. The type is trimmed and
    ''' upper-cased before matching. The version is compared as a quoted string, the same way
    ''' SaveMasterElements writes it.
    ''' </summary>
    Public Function GetListMasterElementsForDesign(ByVal elementType As String, ByVal elementVersion As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")

            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select elementID, elementName, elementType, ITDNumRatingLevels from [Elements] where elementType='" & elementType.Trim.ToUpper.Replace("'", "''") & "' and elementVersion='" & elementVersion & "' order by elementName")
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same filter as GetListMasterElementsForDesign, but it returns every column and does not
    ''' sort.
    ''' </summary>
    Public Function GetListMasterElements(ByVal elementType As String, ByVal elementVersion As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")

            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select * from [Elements] where elementType='" & elementType.Trim.ToUpper.Replace("'", "''") & "' and elementVersion='" & elementVersion & "'")
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Unlike GetListMasterElements, the type is matched exactly as given, not upper-cased. A
    ''' negative id, blank type or version below 1 is rejected before the query.
    ''' </summary>
    Public Function GetElementName(ByVal elementId As Integer, ByVal elementType As String, ByVal elementVersion As Integer, ByRef elementName As String) As Boolean
        _errMsg = ""
        Try
            If elementId < 0 Then Err.Raise(1, , "parameter elementID should be greater than ZERO")
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")

            Dim oTbl As DataTable
            oTbl = oDB.GetDataTable("select * from [elements] where [elementID]=" & elementId & " and elementType='" & elementType.Replace("'", "''") & "' and elementVersion ='" & elementVersion & "'")
            ' A missing element raises with its three key values in the message, so ErrMessage
            ' shows exactly which lookup found nothing.
            If oTbl.Rows.Count = 0 Then
                Err.Raise(2, , "Data Not Found for elementID=" & elementId & " and elementType=" & elementType & " and elementVersion=" & elementVersion)
            End If
            elementName = CStr(oTbl.Rows(0).Item("elementName"))

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An elementId of 0 inserts; any other id updates the name and rating-level count of the row
    ''' with that id, type and version. The insert trims the type and name; the update uses them as
    ''' given.
    ''' </summary>
    Public Function SaveMasterElements(ByVal elementId As Integer, ByVal elementType As String, ByVal elementVersion As Integer, ByVal elementName As String, ByVal ITDNumRatingLevel As Integer) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String = ""
            If ITDNumRatingLevel < 0 Then Err.Raise(1, , "parameter ITDNumRatingLevel should be greater than ZERO")
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")

            If elementId = 0 Then
                Dim maxId As Object = oDB.ExecuteScalar("select max(elementID) from elements where elementType='" & elementType.Trim.Replace("'", "''") & "'")
                If oDB.ErrMessage <> "" Then Err.Raise(2, , oDB.ErrMessage)
                elementId = CInt(IIf(maxId Is Nothing OrElse IsDBNull(maxId), 0, maxId)) + 1
                strSQL = "insert into elements (elementID, elementType, elementVersion, elementName, ITDNumRatingLevels) values (" & elementId & ", '" & elementType.Trim.Replace("'", "''") & "', '" & elementVersion & "', '" & elementName.Trim.Replace("'", "''") & "', " & ITDNumRatingLevel & " ) "

            Else
                strSQL = "update [elements] set [elementName] = '" & elementName.Replace("'", "''") & "', ITDNumRatingLevels = " & ITDNumRatingLevel & " where [elementID] = " & elementId & " and   [elementType] ='" & elementType.Replace("'", "''") & "' and   [elementVersion] = '" & elementVersion & "'"
            End If

            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves a complete standard ('STD') competency in one transaction: the element row, its first
    ''' three alternates, and every factor in dtfactor, which must have FactorID and FactorName
    ''' columns. Each step is insert-or-update by key, and factors missing from dtfactor are left
    ''' untouched in the database.
    ''' </summary>
    Public Function SaveCustomCompetencyFactor(ByVal elementID As Integer, ByVal elementName As String, ByVal elementVersion As String, ByVal alter1 As String, ByVal alter2 As String, ByVal alter3 As String, ByVal dtfactor As DataTable) As Boolean
        _errMsg = ""
        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim objTrans As OleDb.OleDbTransaction = Nothing
        Try
            cmd = oDB.Connection.CreateCommand()
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            ' The transaction starts before the input checks, so a failed check goes through the
            ' Catch and rolls back an empty transaction.
            objTrans = oDB.Connection.BeginTransaction()
            cmd.Transaction = objTrans

            If elementName.Trim = "" Then Err.Raise(402, , "Element name can not be blank.")
            If dtfactor Is Nothing Then Err.Raise(402, , "There is not any data for Factor.")
            If dtfactor.Rows.Count = 0 Then Err.Raise(402, , "Can not save. Factor is still empty.")

            Dim zCount As Integer = 0
            Dim zSql As String = ""

            ' master elements
            cmd.CommandText = "select count(*) from [elements] where elementID = " & elementID & " and elementType='STD' and elementVersion='" & elementVersion.Trim.Replace("'", "''") & "' "

            zCount = CInt(cmd.ExecuteScalar())
            If zCount = 0 Then
                ' A new element always gets 5 rating levels. An existing one only has its name
                ' changed, so its stored rating-level count is kept.
                zSql = "Insert into [Elements] (ElementID, ElementType, ElementVersion, ElementName, ITDNumRatingLevels) values (" & elementID & ", 'STD', '" & elementVersion.Trim.Replace("'", "''") & "', '" & elementName.Trim.Replace("'", "''") & "', 5)"
            Else
                zSql = "update [Elements] set elementName = '" & elementName.Trim.Replace("'", "''") & "'  where elementType ='STD' and elementVersion = '" & elementVersion.Trim.Replace("'", "''") & "'  and elementID = " & elementID
            End If
            cmd.CommandText = zSql
            cmd.ExecuteNonQuery()

            ' alternate elements
            cmd.CommandText = "select count(*) from [AlternateElements] where elementID = " & elementID & " and elementType='STD'"
            zCount = cmd.ExecuteScalar
            If zCount = 0 Then
                ' A new alternates row sets Alternate4 to Alternate8 to empty text. The update
                ' touches only the first three, so alternates 4 to 8 on an existing row survive.
                zSql = "insert into [AlternateElements] (ElementID, ElementType, Alternate1, Alternate2, Alternate3, Alternate4, Alternate5, Alternate6, Alternate7, Alternate8) values (" & elementID & ", 'STD', '" & alter1.Trim.Replace("'", "''") & "', '" & alter2.Trim.Replace("'", "''") & "', '" & alter3.Trim.Replace("'", "''") & "', '', '', '', '', '' )"
            Else
                zSql = "update [AlternateElements] set Alternate1 = '" & alter1.Trim.Replace("'", "''") & "', Alternate2 = '" & alter2.Trim.Replace("'", "''") & "', Alternate3 = '" & alter3.Trim.Replace("'", "''") & "'  where elementID = " & elementID & " and elementType = 'STD'"
            End If
            cmd.CommandText = zSql
            cmd.ExecuteNonQuery()

            ' Each factor is looked up by element, 'STD', version and FactorID, then inserted or
            ' renamed. Two rows in dtfactor with the same FactorID leave the last name written.
            For Each iRow As DataRow In dtfactor.Rows
                cmd.CommandText = "select count(*) from [Factors] where elementID=" & elementID & " and elementType='STD' and elementVersion='" & elementVersion.Trim.Replace("'", "''") & "' and factorID = " & iRow.Item("FactorID")
                zCount = cmd.ExecuteScalar()
                If zCount = 0 Then
                    zSql = "insert into [Factors] (ElementID, ElementType, ElementVersion, FactorID, FactorName) " & _
                        " values (" & elementID & ", 'STD', '" & elementVersion.Trim.Replace("'", "''") & "', " & iRow.Item("FactorID") & ", " & _
                        "'" & iRow.Item("FactorName").ToString.Replace("'", "''") & "' )"
                Else
                    zSql = "update [Factors] set factorName = '" & iRow.Item("FactorName").ToString.Replace("'", "''") & "' " & _
                           " where elementID = " & elementID & " and ElementType = 'STD'" & _
                           " and elementVersion = '" & elementVersion.Trim.Replace("'", "''") & "' and factorID = " & iRow.Item("FactorID")
                End If
                cmd.CommandText = zSql
                cmd.ExecuteNonQuery()
            Next

            ' The commit runs only after every statement succeeded. Any exception above skips it
            ' and the Catch rolls back all element, alternate and factor changes together.
            objTrans.Commit()
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            If objTrans IsNot Nothing Then objTrans.Rollback()
            Return False
        End Try
    End Function
#End Region

#Region "   master Factors "
    Public Function GetListMasterFactorsAll(ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select * from [Factors]")
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns every factor of one type and version across all elements. The type is upper-cased
    ''' before matching.
    ''' </summary>
    Public Function GetListMasterFactors(ByVal elementType As String, ByVal elementVersion As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")

            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select * from [Factors] where elementType='" & elementType.Trim.ToUpper.Replace("'", "''") & "' and elementVersion='" & elementVersion & "'")
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns just the ids and names of one element's factors. All three keys are checked first;
    ''' an elementID below 1 is rejected.
    ''' </summary>
    Public Function GetListFactors(ByVal elementType As String, ByVal elementVersion As Integer, ByVal elementID As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")
            If elementID < 1 Then Err.Raise(1, , "parameter elementID must be greater than ZERO")

            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select factorID, FactorName from [Factors] where elementType='" & elementType.Trim.ToUpper.Replace("'", "''") & "' and elementVersion='" & elementVersion & "' and elementID = " & elementID)
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Rows come back ordered by RatingID, so callers get each element's texts grouped by rating
    ''' level.
    ''' </summary>
    Public Function GetListFactorIntellitext(ByVal elementType As String, ByVal elementVersion As Integer, ByVal elementID As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")
            If elementID < 1 Then Err.Raise(1, , "parameter elementID must be greater than ZERO")

            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select * from [FactorIntellitext] where elementType='" & elementType.Trim.ToUpper.Replace("'", "''") & "' and elementVersion='" & elementVersion & "' and elementID = " & elementID & " order by RatingID")
            If Not oDB.ErrMessage.Trim = "" Then
                _errMsg = oDB.ErrMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' A count query runs first so that a missing factor gives the clear "Data Not Found" message
    ''' rather than an empty name.
    ''' </summary>
    Public Function GetFactorName(ByVal elementId As Integer, ByVal elementType As String, ByVal elementVersion As Integer, ByVal factorID As String, ByRef FactorName As String) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String = ""
            If elementId < 0 Then Err.Raise(1, , "parameter elementID should be greater than ZERO")
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")
            ' factorID arrives as text; CDbl raises on non-numeric input, and the Catch turns that
            ' into a False return.
            If CDbl(factorID) < 0 Then Err.Raise(1, , "parameter factorID should be greater than ZERO")

            strSQL = "select count(*) from factors where elementID=" & elementId & " and elementType='" & elementType.Replace("'", "''") & "'  and elementVersion='" & elementVersion & "' and factorid=" & factorID

            Dim CntData As Integer = CInt(oDB.ExecuteScalar(strSQL))

            If CntData = 0 Then
                Err.Raise(2, , "Data Not Found")
            End If

            strSQL = "select FactorName from factors where elementID=" & elementId & " and elementType='" & elementType.Replace("'", "''") & "'  and elementVersion='" & elementVersion & "' and factorid=" & factorID

            FactorName = CStr(oDB.ExecuteScalar(strSQL))

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only renames an existing factor. A factorID below 1 is rejected at the top, so every call
    ''' that gets past the checks runs the update.
    ''' </summary>
    Public Function SaveMasterFactors(ByVal elementId As Integer, ByVal elementType As String, ByVal elementVersion As Integer, ByVal factorID As Integer, ByVal factorName As String) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String = ""
            If factorID < 1 Then Err.Raise(1, , "parameter factorID should be greater than ZERO")
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")

            If factorID = 0 Then
                Err.Raise(3, , "Not implemented inserting new Master Factors")
            Else
                strSQL = "update [factors] set [factorName] = '" & factorName.Replace("'", "''") & "'  where [elementID] = " & elementId & " and   [elementType] ='" & elementType.Replace("'", "''") & "' and   [elementVersion] = '" & elementVersion & "' and   [factorID] = " & factorID
            End If

            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(2, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region "   currency "
    ''' <summary>
    ''' Reads the whole currency table; a helper error is raised so the shared Catch records it.
    ''' </summary>
    Public Function GetListCurrency(ByRef otbl As DataTable) As Boolean
        _errMsg = ""
        Try
            otbl = oDB.GetDataTable("select * from [currency]")
            If oDB.ErrMessage <> "" Then
                Err.Raise(1, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' An id below 1 adds a currency, any other id renames it. Names are trimmed and stored
    ''' upper-case, and the duplicate check ignores case on both sides.
    ''' </summary>
    Public Function SaveCurrency(ByVal id As Integer, ByVal currency As String) As Boolean
        _errMsg = ""
        Try
            If id < 1 Then
                Dim cnt As Integer
                ' For example, an existing "usd" row and a new " Usd " both compare as USD, so the
                ' add is refused with "Currency already exist".
                cnt = CInt(oDB.ExecuteScalar("select count(*) from [currency] where ucase(curr)='" & currency.Trim.ToUpper.Replace("'", "''") & "'"))
                If oDB.ErrMessage <> "" Then
                    Err.Raise(2, , oDB.ErrMessage)
                End If

                If cnt > 0 Then
                    Err.Raise(3, , "Currency already exist")
                End If

                ' The new code is the row count plus one. With three currencies stored, the new
                ' one gets code 4.
                id = CInt(oDB.ExecuteScalar("select count(*) from [currency]"))
                id += 1

                oDB.ExecuteNonQuery("insert into [currency] (code, curr) values(" & id & ", '" & currency.ToUpper.Trim.Replace("'", "''") & "')")
            Else
                oDB.ExecuteNonQuery("update [Currency] set curr='" & currency.Trim.ToUpper.Replace("'", "''") & "' where code = " & id)
            End If

            If oDB.ErrMessage <> "" Then
                Err.Raise(4, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Returns one INICONFIG group as code, description and default columns, for lists and combo
    ''' boxes.
    ''' </summary>
    Public Function GetListConfig(ByVal Group As String, ByRef otbl As DataTable) As Boolean
        _errMsg = ""
        Try
            otbl = oDB.GetDataTable("select code, [desc], DEFAULT from iniconfig where [group] = '" & Group.Replace("'", "''") & "'")
            If oDB.ErrMessage <> "" Then
                Err.Raise(1, , oDB.ErrMessage)
            End If
            ' The desc column is renamed to the group name. For example, group LOGSTATUS returns
            ' columns code, LOGSTATUS and DEFAULT, so a bound grid shows the group as its header.
            otbl.Columns("desc").ColumnName = Group

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Looks up one description by group and code. A helper error raises and leads to a False
    ''' return.
    ''' </summary>
    Public Function GetINIDesc(ByVal group As String, ByVal id As Integer, ByRef oDescription As String) As Boolean
        _errMsg = ""
        Try
            oDescription = CStr(oDB.ExecuteScalar("select [desc] from iniconfig where [group]='" & group.Replace("'", "''") & "' and code = " & id))
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(1, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works like SaveCurrency, but within one INICONFIG group: an id below 1 adds a row after a
    ''' case-insensitive duplicate check, any other id rewrites that code. Descriptions are stored
    ''' trimmed and upper-case.
    ''' </summary>
    Public Function SaveINIConfig(ByVal group As String, ByVal id As Integer, ByVal desc As String) As Boolean
        _errMsg = ""
        Try
            If id < 1 Then
                Dim cnt As Integer
                cnt = CInt(oDB.ExecuteScalar("select count(*) from iniConfig where [group]='" & group.Replace("'", "''") & "' and ucase([Desc])='" & desc.Trim.ToUpper.Replace("'", "''") & "'"))
                If oDB.ErrMessage <> "" Then
                    Err.Raise(2, , oDB.ErrMessage)
                End If

                If cnt > 0 Then
                    Err.Raise(3, , "Data already exist")
                End If

                ' Codes are numbered per group: with four rows in a group, the next one added gets
                ' code 5.
                id = CInt(oDB.ExecuteScalar("select count(*) from IniConfig where [group]='" & group.Replace("'", "''") & "'"))
                id += 1

                oDB.ExecuteNonQuery("insert into iniConfig ([group], code, [desc]) values('" & group.Replace("'", "''") & "', " & id & ", '" & desc.ToUpper.Trim.Replace("'", "''") & "')")
            Else
                oDB.ExecuteNonQuery("update iniconfig set [desc]='" & desc.Trim.ToUpper.Replace("'", "''") & "' where [group] = '" & group.Replace("'", "''") & "' and code = " & id)
            End If

            If oDB.ErrMessage <> "" Then
                Err.Raise(4, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Upserts each row of dtInteliText, keyed on element, type, version, factorID and ratingID.
    ''' The table must have factorID, ratingID, NAME, ALONE, TEXT1, SPEN1, TEXT2, SPEN2 and TEXT3
    ''' columns.
    ''' </summary>
    Public Function SaveInteliText(ByVal elementID As Integer, ByVal elementType As String, ByVal elementVersion As String, ByVal dtInteliText As DataTable) As Boolean
        _errMsg = ""
        Try
            If dtInteliText Is Nothing Then
                Err.Raise(400, , "No Data Intelli-Text.")
            End If

            If dtInteliText.Rows.Count < 1 Then
                Err.Raise(400, , "Data Intelli-Text is empty.")
            End If

            Dim sql As String = ""
            Dim rowNo As Integer = 0
            ' Rows are written one at a time with no transaction. If a row raises, the rows before
            ' it stay written and the loop stops.
            For Each iRow As DataRow In dtInteliText.Rows
                sql = "select count(*) from FactorIntellitext where elementID=" & elementID & " and elementType='" & elementType.Trim.Replace("'", "''") & "'" & " and elementVersion='" & elementVersion.Trim.Replace("'", "''") & "'" & " and factorID = " & iRow.Item("factorID") & " and ratingID = " & iRow.Item("ratingID")
                rowNo = oDB.ExecuteScalar(sql)
                If oDB.ErrMessage <> "" Then Err.Raise(400, , oDB.ErrMessage)
                If rowNo = 0 Then
                    sql = "insert into FactorIntellitext (elementID, elementType, elementVersion, factorID, ratingID, [NAME], [ALONE], [TEXT1], [SPEN1], [TEXT2], [SPEN2], [TEXT3] " & _
                    " ) values (" & elementID & ", '" & elementType.Trim.Replace("'", "''") & "', '" & elementVersion.Trim.Replace("'", "''") & "', " & iRow.Item("factorID") & ", " & iRow.Item("ratingID") & ", '" & iRow.Item("NAME").ToString.Replace("'", "''") & "', " & _
                    "'" & iRow.Item("ALONE").ToString.Replace("'", "''") & "', '" & iRow.Item("TEXT1").ToString.Replace("'", "''") & "', " & _
                    "'" & iRow.Item("SPEN1").ToString.Replace("'", "''") & "', '" & iRow.Item("TEXT2").ToString.Replace("'", "''") & "', " & _
                    "'" & iRow.Item("SPEN2").ToString.Replace("'", "''") & "', '" & iRow.Item("TEXT3").ToString.Replace("'", "''") & "' " & _
                    " )"
                Else
                    sql = "update FactorIntellitext set  [NAME]='" & iRow.Item("NAME").ToString.Replace("'", "''") & "'," & _
                    " [ALONE]='" & iRow.Item("ALONE").ToString.Replace("'", "''") & "', " & _
                    " [TEXT1]='" & iRow.Item("TEXT1").ToString.Trim.Replace("'", "''") & "', " & _
                    " [SPEN1]='" & iRow.Item("SPEN1").ToString.Replace("'", "''") & "', " & _
                    " [TEXT2]='" & iRow.Item("TEXT2").ToString.Trim.Replace("'", "''") & "', " & _
                    " [SPEN2]='" & iRow.Item("SPEN2").ToString.Replace("'", "''") & "', " & _
                    " [TEXT3]='" & iRow.Item("TEXT3").ToString.Replace("'", "''") & "' " & _
                    " where elementID=" & elementID & " and elementType='" & elementType.Trim.Replace("'", "''") & "'" & " and elementVersion='" & elementVersion.Trim.Replace("'", "''") & "'" & " and factorID = " & iRow.Item("factorID") & " and ratingID = " & iRow.Item("ratingID")
                End If
                If Not oDB.ExecuteNonQuery(sql) Then Err.Raise(400, , oDB.ErrMessage)
            Next

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Each idea is keyed by element, type, version, factor, the Devlop_Improve kind and a sequence
    ''' number. An existing key only has its text replaced.
    ''' </summary>
    Public Function SaveCoachingIdea(ByVal elementID As Integer, ByVal elementType As String, ByVal elementVersion As String, ByVal factorID As Integer, ByVal seqno As Integer, ByVal strType As String, ByVal strIdea As String) As Boolean
        _errMsg = ""
        Try
            Dim strSQL As String
            strSQL = "select count(*) from [CoachingIdeas] where [elementID]=" & elementID & " and elementType='" & elementType.Replace("'", "''") & "' and elementVersion ='" & elementVersion.Replace("'", "''") & "' and factorID=" & factorID & _
                " and Devlop_Improve='" & strType.Trim.Replace("'", "''") & "' and seqno=" & seqno
            Dim CntData As Integer = CInt(oDB.ExecuteScalar(strSQL))
            If CntData = 0 Then
                strSQL = "insert into [CoachingIdeas] ( ElementID, ElementType, ElementVersion, FactorID, Seqno, Devlop_improve, IdeaText ) values (" & _
                elementID & ", '" & elementType.Trim.Replace("'", "''") & "', '" & elementVersion.Trim.Replace("'", "''") & "', " & _
                factorID & ", " & seqno & ", '" & strType.Trim.Replace("'", "''") & "', '" & strIdea.Trim.Replace("'", "''") & "'  ) "
            Else
                strSQL = "Update [CoachingIdeas] set IdeaText='" & strIdea.Trim.Replace("'", "''") & "' where [elementID]=" & elementID & " and elementType='" & elementType.Replace("'", "''") & "' and elementVersion ='" & elementVersion.Trim.Replace("'", "''") & "' and factorID=" & factorID & _
                    " and Devlop_Improve='" & strType.Trim.Replace("'", "''") & "' and seqno=" & seqno
            End If

            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(400, , oDB.ErrMessage)
            End If
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills two tables in one call: every coaching idea for the element, and the distinct factors
    ''' that have at least one idea, with their names.
    ''' </summary>
    Public Function GetCoachingIDEAList(ByVal elementId As Integer, ByVal elementType As String, ByVal elementVersion As Integer, ByRef oTbl As DataTable, ByRef OTblFactor As DataTable) As Boolean
        _errMsg = ""
        Try
            If elementId < 0 Then Err.Raise(1, , "parameter elementID should be greater than ZERO")
            If elementType.Trim = "" Then Err.Raise(1, , "parameter elementType must be filled")
            If elementVersion < 1 Then Err.Raise(1, , "parameter elementVersion must be greater than ZERO")

            oTbl = oDB.GetDataTable("select * from [CoachingIdeas] where [elementID]=" & elementId & " and elementType='" & elementType.Replace("'", "''") & "' and elementVersion ='" & elementVersion & "'")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(5, , oDB.ErrMessage)
            End If

            Dim sql As String
            ' The inner join on all four key columns drops factors that have no idea. It also
            ' drops ideas whose factor is missing from Factors, so those ideas appear in oTbl but
            ' not in OTblFactor.
            sql = "select distinct a.factorID, b.factorName" & _
            " from  [CoachingIdeas] a" & _
            " inner join [factors] b on  (a.factorID = b.factorID) and  (a.ElementVersion=b.ElementVersion) and  (a.ElementType=b.ElementType) and (a.ElementID=b.ElementID) where " & _
            " a.elementID = " & elementId & " and a.elementType='" & elementType.Trim.Replace("'", "''") & "' and  a.elementVersion = '" & elementVersion & "'"
            OTblFactor = oDB.GetDataTable(sql)
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(6, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the Example text of every Summary row for one employee by replacing the #FNAME#,
    ''' #HISHER# and #HESHE# markers. The changes stay in the returned table and are never saved.
    ''' </summary>
    Public Function GetSummaryExample(ByVal EmpFirstName As String, ByVal HisHer As String, ByVal HeShe As String, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oTbl = New DataTable
            oTbl = oDB.GetDataTable("select * from [Summary]")

            Dim strExample As String = ""
            ' Each row's Example is read as a string. A DBNull there raises, and the method
            ' returns False.
            For Each iRow As DataRow In oTbl.Rows
                strExample = iRow.Item("Example")
                strExample = strExample.Replace("#FNAME#", EmpFirstName)
                strExample = strExample.Replace("#HISHER#", HisHer)
                strExample = strExample.Replace("#HESHE#", HeShe)
                iRow.Item("Example") = strExample
            Next

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Upper-cases the first character of the text, then works through the full stops after it in a
    ''' loop.
    ''' </summary>
    Private Function UCaseSentence(ByVal iStr As String) As String
        Dim dotPos As Integer = -1
        Dim dotEndPos As Integer = 0
        Dim isSplitLine As Boolean = True

        ' An empty string raises here, because Substring(0, 1) needs at least one character.
        iStr = iStr.Substring(0, 1).ToUpper & iStr.Substring(1)
        While isSplitLine
            dotPos = iStr.IndexOf(".", dotEndPos)
            ' The loop ends when IndexOf returns -1, or when the next full stop is at index 0 or
            ' within the last two characters of the trimmed text.
            If dotPos > 0 And dotPos < iStr.Trim.Length - 2 Then
                dotEndPos = dotPos + 1
                iStr = iStr.Substring(0, dotPos) & iStr.Substring(dotEndPos, 1).ToUpper & iStr.Substring(dotEndPos + 1)
            Else
                isSplitLine = False
            End If
        End While
        Return iStr
    End Function
    ''' <summary>
    ''' Loads REMINDER codes 1 to 6 into _Reminder. A code that has no row keeps its current value,
    ''' which is the constructor default on first use.
    ''' </summary>
    Public Function GetPropertyReminder() As Boolean
        _errMsg = ""
        Try
            Dim dtReminder As DataTable
            dtReminder = oDB.GetDataTable("select * from INICONFIG where [GROUP] = 'REMINDER'")

            If dtReminder.Rows.Count > 0 Then
                Dim o As Object
                Dim xRow As DataRow
                For Each xRow In dtReminder.Rows
                    o = xRow("code")
                    ' Codes 1 and 2 are True only when DESC is exactly "1". Codes 3 to 6 are
                    ' parsed as numbers, and text that does not parse raises. Fields set before
                    ' that row keep their new values.
                    If o = 1 Then
                        _Reminder.cbReview = IIf(xRow("desc") = "1", True, False)
                    ElseIf o = 2 Then
                        _Reminder.cbLog = IIf(xRow("desc") = "1", True, False)
                    ElseIf o = 3 Then
                        _Reminder.dueColor = Convert.ToDouble(xRow("desc"))
                    ElseIf o = 4 Then
                        _Reminder.futureColor = Convert.ToDouble(xRow("desc"))
                    ElseIf o = 5 Then
                        _Reminder.sortOption = Convert.ToInt32(xRow("desc"))
                    ElseIf o = 6 Then
                        _Reminder.ReminderPeriod = Convert.ToInt32(xRow("desc"))
                    End If
                Next
            End If


            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads the CONFIGURATION group into _Configuration, then reloads all six list caches. Callers
    ''' should run this before reading the Tbl properties or calling SaveConfigAndReminder, which
    ''' writes back whatever the cache holds.
    ''' </summary>
    Public Function GetConfiguration() As Boolean
        _errMsg = ""
        Try
            Dim dt As DataTable
            dt = oDB.GetDataTable("select * from INICONFIG where [GROUP] = 'CONFIGURATION'")

            If dt.Rows.Count > 0 Then
                Dim o As Object
                Dim StrDesc As String
                Dim xRow As DataRow
                For Each xRow In dt.Rows
                    ' A null DESC becomes "". That is fine for text fields, but on numeric codes
                    ' such as 2, 4, 12 and 16 Convert raises, and the method returns False.
                    StrDesc = IIf(IsDBNull(xRow("desc")), "", xRow("desc"))
                    o = xRow("code")
                    If o = 1 Then
                        _Configuration.BusinessName = StrDesc
                    ElseIf o = 2 Then
                        _Configuration.BusinessNameAlignment = Convert.ToInt32(StrDesc)
                    ElseIf o = 3 Then
                        _Configuration.LogoPath = StrDesc
                    ElseIf o = 4 Then
                        _Configuration.LogoAlignment = Convert.ToInt32(StrDesc)
                    ElseIf o = 5 Then
                        _Configuration.FormatDate = StrDesc
                    ElseIf o = 6 Then
                        _Configuration.strDtEmpListFrom = StrDesc
                    ElseIf o = 7 Then
                        _Configuration.strDtEmpListTo = StrDesc
                    ElseIf o = 8 Then
                        _Configuration.isIgnoreZero = IIf(StrDesc.Trim = "1", True, False)
                    ElseIf o = 9 Then
                        _Configuration.isAutoNumberEmployee = IIf(StrDesc.Trim = "1", True, False)
                    ElseIf o = 10 Then
                        _Configuration.PrefixEmpNumber = StrDesc
                    ElseIf o = 11 Then
                        _Configuration.isIncludeYrMth = IIf(StrDesc.Trim = "1", True, False)
                    ElseIf o = 12 Then
                        _Configuration.lenSeqEmployee = Convert.ToInt16(StrDesc)
                    ElseIf o = 13 Then
                        _Configuration.IsViewEmployeeSupportText = IIf(StrDesc.Trim = "1", True, False)
                    ElseIf o = 14 Then
                        _Configuration.IsViewFormResult = IIf(StrDesc.Trim = "1", True, False)
                    ElseIf o = 16 Then
                        _Configuration.EmployeeListOrder = Convert.ToInt16(StrDesc)
                    ElseIf o = 17 Then
                        _Configuration.EmpUserDefinedText1 = CStr(StrDesc)
                    ElseIf o = 18 Then
                        _Configuration.EmpUserDefinedText2 = CStr(StrDesc)
                    ElseIf o = 19 Then
                        _Configuration.EmpUserDefinedText3 = CStr(StrDesc)
                    ElseIf o = 20 Then
                        _Configuration.EmpUserDefinedText4 = CStr(StrDesc)
                    End If

                Next
            End If

            ' REVIEW STATUS
            _dtStsReview = oDB.GetDataTable("select CODE, [DESC], [DEFAULT] from INICONFIG where [GROUP] = 'REVIEWSTATUS'")
            ' Each list query replaces its cache table outright. A helper error raises at once, so
            ' the caches loaded before it already hold new data while the later ones keep their
            ' old contents.
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            _dtStsLog = oDB.GetDataTable("select CODE, [DESC], [DEFAULT] from INICONFIG where [GROUP] = 'LOGSTATUS'")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            _dtStsGoal = oDB.GetDataTable("select CODE, [DESC], [DEFAULT] from INICONFIG where [GROUP] = 'GOALSTATUS'")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            _dtLogCat = oDB.GetDataTable("select CODE, [DESC], [DEFAULT] from INICONFIG where [GROUP] = 'LOGCATEGORY'")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            _dtGoalCat = oDB.GetDataTable("select CODE, [DESC], [DEFAULT] from INICONFIG where [GROUP] = 'GOALCATEGORY'")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            _dtLogGroup = oDB.GetDataTable("select CODE, [DESC], [DEFAULT] from INICONFIG where [GROUP] = 'LOGGROUP'")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If


            Return True
        Catch ex As Exception
            _errMsg = ex.Message

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Writes _Reminder in its own transaction, through the same UpdateReminder used by
    ''' SaveConfigAndReminder. A missing REMINDER row raises inside UpdateReminder and rolls
    ''' everything back.
    ''' </summary>
    Public Function SavePropertyReminder() As Boolean
        _errMsg = ""

        Dim cmd As OleDb.OleDbCommand
        Dim objTrans As OleDb.OleDbTransaction = Nothing

        Try
            cmd = oDB.Connection.CreateCommand()
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            objTrans = oDB.Connection.BeginTransaction()
            cmd.Transaction = objTrans

            UpdateReminder(cmd)

            objTrans.Commit()

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            If objTrans IsNot Nothing Then objTrans.Rollback()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Saves reminder options, every configuration code and four of the list caches in one
    ''' transaction. Log and goal categories are saved separately, by SaveLogCategory and
    ''' SaveGoalCategory.
    ''' </summary>
    Public Function SaveConfigAndReminder() As Boolean
        _errMsg = ""
        Dim cmd As OleDb.OleDbCommand
        Dim objTrans As OleDb.OleDbTransaction = Nothing

        Try
            cmd = oDB.Connection.CreateCommand()
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            objTrans = oDB.Connection.BeginTransaction()
            cmd.Transaction = objTrans

            ' reminder
            UpdateReminder(cmd)

            ' config

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.BusinessName.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 1"
            ' Every configuration update must change at least one row. If a code's row does not
            ' exist, the whole save raises and rolls back, so INICONFIG must already hold all
            ' twenty CONFIGURATION codes except 15.
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.BusinessNameAlignment & "' where [GROUP] = 'CONFIGURATION' and code = 2"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.LogoPath.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 3"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.LogoAlignment & "' where [GROUP] = 'CONFIGURATION' and code = 4"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.FormatDate.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 5"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.strDtEmpListFrom.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 6"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.strDtEmpListTo.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 7"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            ' Booleans are stored as "1" or "0", which is the form GetConfiguration() reads back
            ' as True or False.
            cmd.CommandText = "update INICONFIG set [DESC] = '" & IIf(_Configuration.isIgnoreZero, "1", "0") & "' where [GROUP] = 'CONFIGURATION' and code = 8"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & IIf(_Configuration.isAutoNumberEmployee, "1", "0") & "' where [GROUP] = 'CONFIGURATION' and code = 9"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.PrefixEmpNumber.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 10"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & IIf(_Configuration.isIncludeYrMth, "1", "0") & "' where [GROUP] = 'CONFIGURATION' and code = 11"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.lenSeqEmployee & "' where [GROUP] = 'CONFIGURATION' and code = 12"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & IIf(_Configuration.IsViewEmployeeSupportText, "1", "0") & "' where [GROUP] = 'CONFIGURATION' and code = 13"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & IIf(_Configuration.IsViewFormResult, "1", "0") & "' where [GROUP] = 'CONFIGURATION' and code = 14"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            ' EmployeeListOrder is stored as its integer value, per the field's comment: 0 means
            ' ascending and 1 means descending.
            cmd.CommandText = "update INICONFIG set [DESC] = '" & CInt(_Configuration.EmployeeListOrder) & "' where [GROUP] = 'CONFIGURATION' and code = 16"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.EmpUserDefinedText1.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 17"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.EmpUserDefinedText2.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 18"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.EmpUserDefinedText3.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 19"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            cmd.CommandText = "update INICONFIG set [DESC] = '" & _Configuration.EmpUserDefinedText4.Replace("'", "''") & "' where [GROUP] = 'CONFIGURATION' and code = 20"
            If cmd.ExecuteNonQuery() < 1 Then
                Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
            End If

            ' product configuration
            Dim CntData As Integer = 0
            ' Counting the stored rows decides, for each cached code, between update and insert.
            ' This assumes codes run from 1 to n with no gaps.
            cmd.CommandText = "select count(*) from [INICONFIG] where [GROUP] = 'REVIEWSTATUS'"
            CntData = cmd.ExecuteScalar
            For Each xRow As DataRow In _dtStsReview.Rows
                ' Only rows whose Default value equals "FALSE" are written, so built-in entries
                ' are never changed from here.
                If xRow.Item("Default") = "FALSE" Then
                    ' For example, with 5 REVIEWSTATUS rows stored, cached codes 1 to 5 are
                    ' updated, and a new code 6 is inserted with just group, code and description.
                    If xRow.Item("CODE") <= CntData Then
                        cmd.CommandText = "update INICONFIG set [DESC] = '" & _
                            xRow.Item("DESC").ToString.Trim.Replace("'", "''") & _
                            "' where [GROUP] = 'REVIEWSTATUS' and code = " & xRow.Item("code")
                    Else
                        cmd.CommandText = "insert into INICONFIG ([GROUP], [CODE], [DESC]) values ('REVIEWSTATUS', " & xRow.Item("code") & _
                         ", '" & xRow.Item("desc").ToString.Trim.Replace("'", "''") & "' )"
                    End If
                    If cmd.ExecuteNonQuery() < 1 Then
                        Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
                    End If
                End If
            Next
            ' Rows whose code is above the cache's row count are deleted. For example, if the
            ' cache shrank from 5 to 4 rows, code 5 is removed. The delete may affect no rows, so
            ' its count is not checked.
            cmd.CommandText = "delete from INICONFIG where [GROUP] = 'REVIEWSTATUS' and code > " & _dtStsReview.Rows.Count
            cmd.ExecuteNonQuery()

            cmd.CommandText = "select count(*) from INICONFIG where [GROUP] = 'GOALSTATUS'"
            CntData = cmd.ExecuteScalar
            For Each xRow As DataRow In _dtStsGoal.Rows
                If xRow.Item("Default") = "FALSE" Then
                    If xRow.Item("CODE") <= CntData Then
                        cmd.CommandText = "update INICONFIG set [DESC] = '" & _
                            xRow.Item("DESC").ToString.Trim.Replace("'", "''") & _
                            "' where [GROUP] = 'GOALSTATUS' and code = " & xRow.Item("code")
                    Else
                        cmd.CommandText = "insert into INICONFIG ([GROUP], [CODE], [DESC]) values ('GOALSTATUS', " & xRow.Item("code") & _
                         ", '" & xRow.Item("desc").ToString.Trim.Replace("'", "''") & "' )"
                    End If
                    If cmd.ExecuteNonQuery() < 1 Then
                        Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
                    End If
                End If
            Next
            cmd.CommandText = "delete from INICONFIG where [GROUP] = 'GOALSTATUS' and code > " & _dtStsGoal.Rows.Count
            cmd.ExecuteNonQuery()

            cmd.CommandText = "select count(*) from INICONFIG where [GROUP] = 'LOGSTATUS'"
            CntData = cmd.ExecuteScalar
            For Each xRow As DataRow In _dtStsLog.Rows
                If xRow.Item("Default") = "FALSE" Then
                    If xRow.Item("CODE") <= CntData Then
                        cmd.CommandText = "update INICONFIG set [DESC] = '" & _
                            xRow.Item("DESC").ToString.Trim.Replace("'", "''") & _
                            "' where [GROUP] = 'LOGSTATUS' and code = " & xRow.Item("code")
                    Else
                        cmd.CommandText = "insert into INICONFIG ([GROUP], [CODE], [DESC]) values ('LOGSTATUS', " & xRow.Item("code") & _
                         ", '" & xRow.Item("desc").ToString.Trim.Replace("'", "''") & "' )"
                    End If
                    If cmd.ExecuteNonQuery() < 1 Then
                        Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
                    End If
                End If
            Next
            cmd.CommandText = "delete from INICONFIG where [GROUP] = 'LOGSTATUS' and code > " & _dtStsLog.Rows.Count
            cmd.ExecuteNonQuery()


            ' log/goal group
            cmd.CommandText = "select count(*) from INICONFIG where [GROUP] = 'LOGGROUP'"
            CntData = cmd.ExecuteScalar
            For Each xRow As DataRow In _dtLogGroup.Rows
                If xRow.Item("Default") = "FALSE" Then
                    If xRow.Item("CODE") <= CntData Then
                        cmd.CommandText = "update INICONFIG set [DESC] = '" & _
                            xRow.Item("DESC").ToString.Trim.Replace("'", "''") & _
                            "' where [GROUP] = 'LOGGROUP' and code = " & xRow.Item("code")
                    Else
                        cmd.CommandText = "insert into INICONFIG ([GROUP], [CODE], [DESC]) values ('LOGGROUP', " & xRow.Item("code") & _
                         ", '" & xRow.Item("desc").ToString.Trim.Replace("'", "''") & "' )"
                    End If
                    If cmd.ExecuteNonQuery() < 1 Then
                        Err.Raise(400, , "Fail to save CONFIGURATION." & vbNewLine & " no record updated.")
                    End If
                End If
            Next
            cmd.CommandText = "delete from INICONFIG where [GROUP] = 'LOGGROUP' and code > " & _dtLogGroup.Rows.Count
            cmd.ExecuteNonQuery()

            objTrans.Commit()

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            If objTrans IsNot Nothing Then objTrans.Rollback()
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Saves the _dtLogCat cache with the same update, insert and trim-by-count steps used for the
    ''' status lists, in a transaction of its own.
    ''' </summary>
    Public Function SaveLogCategory() As Boolean
        _errMsg = ""
        Dim cmd As OleDb.OleDbCommand
        Dim objTrans As OleDb.OleDbTransaction = Nothing

        Try
            cmd = oDB.Connection.CreateCommand()
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            objTrans = oDB.Connection.BeginTransaction()
            cmd.Transaction = objTrans

            ' log category
            Dim CntData As Integer = 0

            cmd.CommandText = "select count(*) from INICONFIG where [GROUP] = 'LOGCATEGORY'"
            CntData = cmd.ExecuteScalar
            For Each xRow As DataRow In _dtLogCat.Rows
                If xRow.Item("Default") = "FALSE" Then
                    If xRow.Item("CODE") <= CntData Then
                        cmd.CommandText = "update INICONFIG set [DESC] = '" & _
                            xRow.Item("DESC").ToString.Trim.Replace("'", "''") & _
                            "' where [GROUP] = 'LOGCATEGORY' and code = " & xRow.Item("code")
                    Else
                        cmd.CommandText = "insert into INICONFIG ([GROUP], [CODE], [DESC]) values ('LOGCATEGORY', " & xRow.Item("code") & _
                         ", '" & xRow.Item("desc").ToString.Trim.Replace("'", "''") & "' )"
                    End If
                    If cmd.ExecuteNonQuery() < 1 Then
                        Err.Raise(400, , "Fail to save Log Category." & vbNewLine & " no record updated.")
                    End If
                End If
            Next
            cmd.CommandText = "delete from INICONFIG where [GROUP] = 'LOGCATEGORY' and code > " & _dtLogCat.Rows.Count
            cmd.ExecuteNonQuery()

            objTrans.Commit()

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            If objTrans IsNot Nothing Then objTrans.Rollback()
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Saves the _dtGoalCat cache, following the same steps and rules as SaveLogCategory.
    ''' </summary>
    Public Function SaveGoalCategory() As Boolean
        _errMsg = ""
        Dim cmd As OleDb.OleDbCommand
        Dim objTrans As OleDb.OleDbTransaction = Nothing

        Try
            cmd = oDB.Connection.CreateCommand()
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            objTrans = oDB.Connection.BeginTransaction()
            cmd.Transaction = objTrans

            ' goal category
            Dim CntData As Integer = 0

            cmd.CommandText = "select count(*) from INICONFIG where [GROUP] = 'GOALCATEGORY'"
            CntData = cmd.ExecuteScalar
            For Each xRow As DataRow In _dtGoalCat.Rows
                If xRow.Item("Default") = "FALSE" Then
                    If xRow.Item("CODE") <= CntData Then
                        cmd.CommandText = "update INICONFIG set [DESC] = '" & _
                            xRow.Item("DESC").ToString.Trim.Replace("'", "''") & _
                            "' where [GROUP] = 'GOALCATEGORY' and code = " & xRow.Item("code")
                    Else
                        cmd.CommandText = "insert into INICONFIG ([GROUP], [CODE], [DESC]) values ('GOALCATEGORY', " & xRow.Item("code") & _
                         ", '" & xRow.Item("desc").ToString.Trim.Replace("'", "''") & "' )"
                    End If
                    If cmd.ExecuteNonQuery() < 1 Then
                        Err.Raise(400, , "Fail to save Goal Category." & vbNewLine & " no record updated.")
                    End If
                End If
            Next
            cmd.CommandText = "delete from INICONFIG where [GROUP] = 'GOALCATEGORY' and code > " & _dtGoalCat.Rows.Count
            cmd.ExecuteNonQuery()

            objTrans.Commit()

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            If objTrans IsNot Nothing Then objTrans.Rollback()
            Return False
        End Try


    End Function
    ''' <summary>
    ''' These five wrappers read a description straight from the database, not from the cached
    ''' tables. On a helper error they return "" and leave the message in ErrMessage.
    ''' </summary>
    Public Function GetGoalStatus(ByVal StatusID As Integer) As String
        Return GetDataConfig("GOALSTATUS", StatusID)
    End Function
    Public Function GetLogStatus(ByVal StatusID As Integer) As String
        Return GetDataConfig("LOGSTATUS", StatusID)
    End Function
    Public Function GetLogCategory(ByVal CategoryID As Integer) As String
        Return GetDataConfig("LOGCATEGORY", CategoryID)
    End Function
    Public Function GetGoalCategory(ByVal CategoryID As Integer) As String
        Return GetDataConfig("GOALCATEGORY", CategoryID)
    End Function
    Public Function GetReviewStatus(ByVal CategoryID As Integer) As String
        Return GetDataConfig("REVIEWSTATUS", CategoryID)
    End Function

#Region "   Unit Manager Configuration  "
    ''' <summary>
    ''' ManagerID is set to -1 first and is replaced only when the unit has exactly one row. A unit
    ''' with no row, or with several rows, returns True with -1.
    ''' </summary>
    Public Function GetUnitManager(ByVal UnitID As Integer, ByRef ManagerID As Integer) As Boolean
        _errMsg = ""
        Try
            ManagerID = -1
            Dim cnt As Integer = CInt(oDB.ExecuteScalar("select count(*) from MstUnitManager where unitID = " & UnitID))
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            If cnt = 1 Then
                ManagerID = CInt(oDB.ExecuteScalar("select ManagerID from MstUnitManager where UnitID=" & UnitID))
                If Not oDB.ErrMessage.Trim = "" Then
                    Err.Raise(402, , oDB.ErrMessage)
                End If
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Overload that returns the whole unit-to-manager table.
    ''' </summary>
    Public Function GetUnitManager(ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oTbl = oDB.GetDataTable("select * from MstUnitManager")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Assigns one manager to a unit: it inserts the unit's row if none exists, otherwise replaces
    ''' that row's ManagerID.
    ''' </summary>
    Public Function SaveUnitManager(ByVal UnitID As Integer, ByVal ManagerID As Integer) As Boolean
        _errMsg = ""
        Try
            Dim RecCount As Integer = -1
            Dim strSQL As String = ""

            RecCount = CInt(oDB.ExecuteScalar("select count(*) from MstUnitManager where UnitID = " & UnitID))
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            If RecCount = 0 Then
                strSQL = "insert into MstUnitManager (UnitID, ManagerID) values (" & UnitID & ", " & ManagerID & ")"
            Else
                strSQL = "update MstUnitManager set ManagerID = " & ManagerID & " where unitID = " & UnitID
            End If

            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Replaces the whole unit-to-manager mapping from Tbl, which must have UnitID and EmpID
    ''' columns. Each row is inserted or updated, then every unit not listed is deleted, all in one
    ''' transaction.
    ''' </summary>
    Public Function SaveUnitManager(ByVal Tbl As DataTable) As Boolean
        _errMsg = ""
        Dim cmd As OleDb.OleDbCommand
        Dim objTrans As OleDb.OleDbTransaction = Nothing

        Try
            cmd = oDB.Connection.CreateCommand()
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If
            objTrans = oDB.Connection.BeginTransaction()
            cmd.Transaction = objTrans

            Dim sUnitID As String = ""
            For Each iRow As DataRow In Tbl.Rows
                Dim isExist As Integer = 0
                Dim sqlString As String = ""

                ' Builds a comma-separated list of the saved unit ids for the delete below. For
                ' example, rows for units 3 and 7 give "3, 7".
                sUnitID &= IIf(sUnitID.Trim = "", "", ", ") & iRow.Item("UnitID")
                cmd.CommandText = "select count(*) from MstUnitManager where unitID = " & iRow.Item("unitID")
                isExist = CInt(cmd.ExecuteScalar())
                If isExist = 0 Then
                    sqlString = "insert into mstUnitManager (UnitID, ManagerID) values (" & iRow.Item("UnitID") & ", " & iRow.Item("EmpID") & " )"
                Else
                    sqlString = "update mstUnitManager set ManagerID = " & iRow.Item("EmpID") & _
                                  " where unitID = " & iRow.Item("UnitID")
                End If
                cmd.CommandText = sqlString
                cmd.ExecuteNonQuery()
            Next

            ' After the loop, any unit absent from Tbl loses its manager. Passing only some units
            ' therefore deletes the others.
            cmd.CommandText = "delete from mstUnitManager" & IIf(sUnitID.Trim = "", "", " where unitID not in(" & sUnitID & ")")
            cmd.ExecuteNonQuery()

            objTrans.Commit()
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            ' The nested Try keeps an error during rollback from replacing the original message
            ' already stored in _errMsg.
            Try
                objTrans.Rollback()
            Catch ex2 As Exception

            End Try
            Return False
        End Try
    End Function

    ''' <summary>
    ''' False means either not a manager or a failed query. Callers tell the two apart by checking
    ''' ErrMessage.
    ''' </summary>
    Public Function UserIsManager(ByVal empID As Long) As Boolean
        _errMsg = ""
        Dim cnt As Integer = 0
        Try
            cnt = CInt(oDB.ExecuteScalar("select count(*) from mstUnitManager where ManagerID = " & empID))
            If cnt = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lists every unit the employee manages.
    ''' </summary>
    Public Function GetManageUnit(ByVal empID As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oTbl = oDB.GetDataTable("select * from mstUnitManager where ManagerID = " & empID)
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If
            Return True
        Catch ex As Exception
            ' On failure the caller gets an empty table rather than Nothing, so binding code can
            ' use it as is.
            oTbl = New DataTable
            _errMsg = ex.Message
            Return False
        End Try
    End Function

#End Region

#Region "       JD      "
    ''' <summary>
    ''' Reads the whole job-title table.
    ''' </summary>
    Public Function GetListJD(ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oTbl = oDB.GetDataTable("select * from MstJobDesc")
            If Not oDB.ErrMessage.Trim = "" Then
                Err.Raise(402, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An id below 1 adds a job title, any other id renames that JDID. The title is trimmed before
    ''' it is stored.
    ''' </summary>
    Public Function SaveJD(ByVal id As Integer, ByVal strDesc As String) As Boolean
        _errMsg = ""
        Try
            If id < 1 Then
                Dim cnt As Integer
                cnt = CInt(oDB.ExecuteScalar("select count(*) from MstJobDesc where JDTitle='" & strDesc.Trim.Replace("'", "''") & "'"))
                If oDB.ErrMessage <> "" Then
                    Err.Raise(2, , oDB.ErrMessage)
                End If

                If cnt > 0 Then
                    Err.Raise(3, , "Data already exist")
                End If

                ' As with currencies, the new JDID is the row count plus one. With two titles
                ' stored, the new one gets 3.
                id = CInt(oDB.ExecuteScalar("select count(*) from MstJobDesc"))
                id += 1

                oDB.ExecuteNonQuery("insert into MstJobDesc (JDID, JDTitle) values(" & id & ", '" & strDesc.Trim.Replace("'", "''") & "')")
            Else
                oDB.ExecuteNonQuery("update MstJobDesc set JDTitle='" & strDesc.Trim.Replace("'", "''") & "' where JDID = " & id)
            End If

            If oDB.ErrMessage <> "" Then
                Err.Raise(4, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try

    End Function
#End Region

#Region "   PASSWORD ADMIN  "
    ''' <summary>
    ''' Has no Try and does not reset _errMsg, so any exception from the lookup goes straight to the
    ''' caller.
    ''' </summary>
    Public Function GetAdminPassword() As String
        Dim strPassword As String = ""
        strPassword = CStr(oDB.ExecuteScalar("select UserPwd from MstUserID where UserID='ADMIN'"))
        Return strPassword
    End Function
    ''' <summary>
    ''' Returns the helper's own success flag. The password is trimmed before it is stored, and
    ''' _errMsg is not touched.
    ''' </summary>
    Public Function SetAdminPassword(ByVal strPassword As String) As Boolean
        Dim zOK As Boolean = False
        zOK = oDB.ExecuteNonQuery("update MstUserID set UserPwd='" & strPassword.Trim.Replace("'", "''") & "' where UserID='ADMIN'")
        Return zOK
    End Function
#End Region

#Region "   private method "
    ''' <summary>
    ''' Shared lookup of one INICONFIG description by group and code. On a helper error it returns
    ''' "" and keeps the message in _errMsg rather than raising.
    ''' </summary>
    Private Function GetDataConfig(ByVal group As String, ByVal code As Integer) As String
        _errMsg = ""
        Dim s As String = ""
        s = CStr(oDB.ExecuteScalar("select [DESC] from INICONFIG where [GROUP]='" & group.Trim.Replace("'", "''") & "' and CODE=" & code))
        If Not oDB.ErrMessage.Trim = "" Then
            s = ""
            _errMsg = oDB.ErrMessage
        End If
        Return s
    End Function
    ''' <summary>
    ''' Same lookup as GetDataConfig with the group fixed to CONFIGURATION; it backs the CompanyName
    ''' and FormatDate getters.
    ''' </summary>
    Private Function GetConfiguration(ByVal code As Integer) As String
        _errMsg = ""
        Dim s As String = ""
        s = CStr(oDB.ExecuteScalar("select [DESC] from INICONFIG where [GROUP]='CONFIGURATION' and CODE=" & code))
        If Not oDB.ErrMessage.Trim = "" Then
            s = ""
            _errMsg = oDB.ErrMessage
        End If
        Return s
    End Function
    ''' <summary>
    ''' Writes one trimmed CONFIGURATION value and records any helper error. Because it does not
    ''' raise, the property setters must check ErrMessage afterwards.
    ''' </summary>
    Private Sub SaveConfiguration(ByVal strInput As String, ByVal code As Integer)
        _errMsg = ""
        oDB.ExecuteNonQuery("update INICONFIG set [DESC] = '" & strInput.Trim.Replace("'", "''") & "' where [GROUP]='CONFIGURATION' and CODE=" & code)
        If Not oDB.ErrMessage.Trim = "" Then
            _errMsg = oDB.ErrMessage
        End If
    End Sub
    ''' <summary>
    ''' Must get a command already bound to an open transaction. Each of the six updates must change
    ''' a row, so a missing REMINDER code raises and the caller's Catch rolls back.
    ''' </summary>
    Private Sub UpdateReminder(ByVal cmd As OleDb.OleDbCommand)
        ' reminder
        cmd.CommandText = "update INICONFIG set [DESC] = '" & IIf(_Reminder.cbReview, "1", "0") & "' where [GROUP] = 'REMINDER' and code = 1"
        If cmd.ExecuteNonQuery() < 1 Then
            Err.Raise(400, , "Fail to save REMINDER CONFIGURATION." & vbNewLine & " no record updated.")
        End If

        cmd.CommandText = "update INICONFIG set [DESC] = '" & IIf(_Reminder.cbLog, "1", "0") & "' where [GROUP] = 'REMINDER' and code = 2"
        If cmd.ExecuteNonQuery() < 1 Then
            Err.Raise(400, , "Fail to save REMINDER CONFIGURATION." & vbNewLine & " no record updated.")
        End If

        ' The colour and number values are joined to the SQL as plain text; the Double uses the
        ' current culture's format, matching how GetPropertyReminder parses it.
        cmd.CommandText = "update INICONFIG set [DESC] = '" & _Reminder.dueColor & "' where [GROUP] = 'REMINDER' and code = 3"
        If cmd.ExecuteNonQuery() < 1 Then
            Err.Raise(400, , "Fail to save REMINDER CONFIGURATION." & vbNewLine & " no record updated.")
        End If

        cmd.CommandText = "update INICONFIG set [DESC] = '" & _Reminder.futureColor & "' where [GROUP] = 'REMINDER' and code = 4"
        If cmd.ExecuteNonQuery() < 1 Then
            Err.Raise(400, , "Fail to save REMINDER CONFIGURATION." & vbNewLine & " no record updated.")
        End If

        cmd.CommandText = "update INICONFIG set [DESC] = '" & _Reminder.sortOption & "' where [GROUP] = 'REMINDER' and code = 5"
        If cmd.ExecuteNonQuery() < 1 Then
            Err.Raise(400, , "Fail to save REMINDER CONFIGURATION." & vbNewLine & " no record updated.")
        End If

        cmd.CommandText = "update INICONFIG set [DESC] = '" & _Reminder.ReminderPeriod & "' where [GROUP] = 'REMINDER' and code = 6"
        If cmd.ExecuteNonQuery() < 1 Then
            Err.Raise(400, , "Fail to save REMINDER CONFIGURATION." & vbNewLine & " no record updated.")
        End If
    End Sub
#End Region
End Class
