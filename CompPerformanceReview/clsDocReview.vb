Imports SubSystems.TE

Partial Public Class clsDocReview

    Public Event BlankDoc_DispSection As BlankDoc_DispSectionEventHandler
    Public Event BlankDoc_DispSectionProgress As BlankDoc_DispSectionProgressEventHandler

#Region "Private Variable"
    ''' <summary>
    ''' Review form design that supplies the element rows for the competency table and the section
    ''' rows for the summary table; the ReviewFormID setter and NewDocReview can replace it.
    ''' </summary>
    Private _oForm As FormReviewDesigner
    Private _Errmsg As String = ""
    ''' <summary>
    ''' Scratch result shared by methods that call the editor, such as StartCurrGoalRow; each call
    ''' overwrites it.
    ''' </summary>
    Private res As Boolean = False
    Private _FormatDate As String = ""
    Private _dbConfigPath As String = ""
    ''' <summary>
    ''' Created once by the constructor from the database path, with the user name "ADMIN" and empty
    ''' remaining arguments; NewDocReview leaves it unchanged.
    ''' </summary>
    Private oDB As clsDatabase
    Private _cnStr As String = ""
    Private _dbPath As String = ""
    ''' <summary>
    ''' Second editor instance owned by this class and created with it, written only by
    ''' AppendTextTableTMP and kept apart from the caller's editor held in _Tern.
    ''' </summary>
    Private tmpTern As New SubSystems.TE.Tern
    ''' <summary>
    ''' Caller's editor, set through the Tern property; AppendTextTable, StartCurrGoalRow and the
    ''' flag setup in InitilizeComponent all act on the document it holds.
    ''' </summary>
    Private _Tern As SubSystems.TE.Tern
    ''' <summary>
    ''' Font defaults for the company, section and heading text; callers can override them through
    ''' the matching public properties.
    ''' </summary>
    Private _CompanyFontName As String = "TAHOMA"
    Private _CompanyFontSize As Integer = 18
    Private _SectionFontName As String = "TAHOMA"
    Private _SectionFontSize As Integer = 10
    Private _HeadingFontName As String = "TAHOMA"
    Private _HeadingFontSize As Integer = 10
    Private sTernField As New tc.StrTerField
    Private isProtected As Boolean = False

#End Region

    ''' <summary>
    ''' Checks the editor, the form design and the database path in that order and stops at the
    ''' first one missing, leaving the reason in ErrMsg. An early exit skips InitilizeComponent, so
    ''' the tables stay at their field defaults.
    ''' </summary>
    Public Sub New(ByVal srcTern As SubSystems.TE.Tern, ByVal srcFormDesigner As FormReviewDesigner, _
                   ByVal vdbPath As String)
        _Errmsg = ""
        If srcTern Is Nothing Then
            _Errmsg = "object srcTern is NOTHING"
            Exit Sub
        End If
        If srcFormDesigner Is Nothing Then
            _Errmsg = "object srcFormDesigner is NOTHING"
            Exit Sub
        End If
        ' Editor and form design are stored before the path check, so an empty path still leaves
        ' both set, but the database is not opened and the object is not initialised.
        Tern = srcTern
        _oForm = srcFormDesigner
        If vdbPath.Trim() = "" Then
            _Errmsg = "variable vdbPath must be filled ..!"
            Exit Sub
        Else
            _dbPath = vdbPath
        End If
        ' A database error is recorded in ErrMsg without stopping the constructor, so the tables
        ' are still built from the form design.
        If oDB Is Nothing Then
            oDB = New clsDatabase(_dbPath, "ADMIN", "", "")
            If oDB.ErrMessage.Trim() <> "" Then
                _Errmsg = oDB.ErrMessage
            End If
        End If
        ' Needs _oForm to be set first, because InitilizeComponent reads FormDesigner.FormID and
        ' the form's elements and sections.
        InitilizeComponent()
    End Sub
    ''' <summary>
    ''' Reuses this instance for a new review: it swaps in a new editor and form design and resets
    ''' every field and table, but keeps the database and path set up by the constructor.
    ''' </summary>
    Public Sub NewDocReview(ByVal srcTern As SubSystems.TE.Tern, ByVal srcFormDesigner As FormReviewDesigner)
        _Errmsg = ""
        If srcTern Is Nothing Then
            _Errmsg = "object srcTern is NOTHING"
            Exit Sub
        End If
        If srcFormDesigner Is Nothing Then
            _Errmsg = "object srcFormDesigner is NOTHING"
            Exit Sub
        End If
        ' Unlike the constructor, this path rejects a form design with no saved ID (FormID below
        ' 1) before any state changes, so the previous review stays intact.
        If srcFormDesigner.FormID < 1 Then
            _Errmsg = "Review Form ID is not set."
            Exit Sub
        End If
        Tern = srcTern
        _oForm = srcFormDesigner
        InitilizeComponent()
    End Sub
#Region "Properties"
    ''' <summary>
    ''' Review and employee IDs start at -1, which the code treats as not yet assigned.
    ''' </summary>
    Private _ReviewID As Long = -1, _EmployeeTreeID As Long = -1
    Private _EmployeeName As String = "", _ReviewerID As String = ""
    ''' <summary>
    ''' Dates start at 1900-01-01, converted from the string when assigned, and InitilizeComponent
    ''' resets them to the same value.
    ''' </summary>
    Private _startDate As Date = "1900-01-01", _endDate As Date = "1900-01-01"
    Private _ReviewName As String = ""
    Private _Gender As Boolean = True
    Private _JobTitle As String = "", _JobCode As String = "", _Department As String = "", _Division As String = "", _Location As String = ""
    Private _ReviewerName As String = "", _ReviewerTitle As String = ""
    Private _LastReviewDate As Date = "1900-01-01", _NextReviewDate As Date = "1900-01-01"
    Private _Salary As Double = 0
    Private _SalaryCur As String = "", _Frequency As String = ""
    Private _SalaryGrade As String = "", _taxstatus As String = ""

    Private _UDF1 As String = "", _UDF2 As String = "", _UDF3 As String = "", _UDF4 As String = "", _ReviewFormName As String = ""
    Private _ReviewFormID As Long = -1
    Private _ElementsSectionOverallRating As String = ""
    Private _ElementsSectionOverallRatingText As String = ""
    Private _GoalsSectionOverallRating As String = ""
    Private _GoalsSectionOverallRatingText As String = ""
    Private _SummarySectionOverallRating As String = ""
    Private _SummarySectionOverallRatingText As String = ""
    Private _ElementsSectionWeight As String = ""
    Private _GoalsSectionWeight As String = ""
    Private _ReviewDocument As String = ""
    Private _ReviewInUseByUserID As String = ""
    Private _ElementVersion As String = "2"
    Private _Completed As Boolean = False
    ''' <summary>
    ''' ReviewMode starts at 1 and Seq at 0, and InitilizeComponent restores both.
    ''' </summary>
    Private _Seq As Byte = 0, _ReviewMode As Byte = 1
    Private _ReviewStatus As Integer
    Private _isFinalDoc As Boolean = False
    Private _EmpComment As String = "", _ReviewerComment As String = ""
    ''' <summary>
    ''' The six working tables are rebuilt with their columns in InitilizeComponent, which replaces
    ''' these initial empty tables.
    ''' </summary>
    Private _dtCurrentGoals, _dtSummary, _dtRating, _dtCompetency, _dtFutureGoals, _dtReviewer As New DataTable

    Public Property EmpComment() As String
        Get
            Return _EmpComment
        End Get
        Set(ByVal Value As String)
            _EmpComment = Value
        End Set
    End Property
    Public Property ReviewerComment() As String
        Get
            Return _ReviewerComment
        End Get
        Set(ByVal Value As String)
            _ReviewerComment = Value
        End Set
    End Property
    Public ReadOnly Property isFinalDoc() As Boolean
        Get
            Return _isFinalDoc
        End Get
    End Property
    ''' <summary>
    ''' The getter returns a copy, so a caller's edits do not reach the stored table until the copy
    ''' is assigned back through the setter.
    ''' </summary>
    Public Property TblCompetency() As DataTable
        Get
            Return _dtCompetency.Copy
        End Get
        Set(ByVal Value As DataTable)
            ' The old table is emptied and then replaced by a copy of the value, so the caller
            ' keeps sole ownership of the table it passed in.
            _dtCompetency.Rows.Clear()
            _dtCompetency = Value.Copy()
        End Set
    End Property
    Public Property TblCurrentGoals() As DataTable
        Get
            Return _dtCurrentGoals.Copy
        End Get
        Set(ByVal Value As DataTable)
            _dtCurrentGoals.Rows.Clear()
            _dtCurrentGoals = Value.Copy()
        End Set
    End Property
    Public Property TblFutureGoals() As DataTable
        Get
            Return _dtFutureGoals.Copy
        End Get
        Set(ByVal Value As DataTable)
            _dtFutureGoals.Rows.Clear()
            _dtFutureGoals = Value.Copy()
        End Set
    End Property
    Public Property TblSummary() As DataTable
        Get
            Return _dtSummary.Copy
        End Get
        Set(ByVal Value As DataTable)
            _dtSummary.Rows.Clear()
            _dtSummary = Value.Copy()
        End Set
    End Property
    Public Property TblFactorRating() As DataTable
        Get
            Return _dtRating.Copy
        End Get
        Set(ByVal Value As DataTable)
            _dtRating.Rows.Clear()
            _dtRating = Value.Copy()
        End Set
    End Property
    ''' <summary>
    ''' The reviewer table follows the same copy-in and copy-out rule as the other table properties.
    ''' </summary>
    Public Property TblReviewer() As DataTable
        Get
            Return _dtReviewer.Copy
        End Get
        Set(ByVal Value As DataTable)
            _dtReviewer.Rows.Clear()
            _dtReviewer = Value.Copy()
        End Set
    End Property
    Public ReadOnly Property ReviewID() As Long
        Get
            Return _ReviewID
        End Get
    End Property
    Public Property Seq() As Byte
        Get
            Return _Seq
        End Get
        Set(ByVal Value As Byte)
            _Seq = Value
        End Set
    End Property
    Public Property ReviewMode() As Byte
        Get
            Return _ReviewMode
        End Get
        Set(ByVal Value As Byte)
            _ReviewMode = Value
        End Set
    End Property
    Public Property ReviewStatus() As Integer
        Get
            Return _ReviewStatus
        End Get
        Set(ByVal Value As Integer)
            _ReviewStatus = Value
        End Set
    End Property
    Public Property EmployeeTreeID() As Long
        Get
            Return _EmployeeTreeID
        End Get
        Set(ByVal Value As Long)
            _EmployeeTreeID = Value
        End Set
    End Property
    Public Property EmployeeName() As String
        Get
            Return _EmployeeName
        End Get
        Set(ByVal Value As String)
            _EmployeeName = Value
        End Set
    End Property
    Public Property ReviewerID() As String
        Get
            Return _ReviewerID
        End Get
        Set(ByVal Value As String)
            _ReviewerID = Value
        End Set
    End Property
    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal Value As Date)
            _startDate = Value
        End Set
    End Property
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal Value As Date)
            _endDate = Value
        End Set
    End Property
    Public Property ReviewName() As String
        Get
            Return _ReviewName
        End Get
        Set(ByVal Value As String)
            _ReviewName = Value
        End Set
    End Property
    Public Property Gender() As Boolean
        Get
            Return _Gender
        End Get
        Set(ByVal Value As Boolean)
            _Gender = Value
        End Set
    End Property
    Public Property JobTitle() As String
        Get
            Return _JobTitle
        End Get
        Set(ByVal Value As String)
            _JobTitle = Value
        End Set
    End Property
    Public Property JobCode() As String
        Get
            Return _JobCode
        End Get
        Set(ByVal Value As String)
            _JobCode = Value
        End Set
    End Property
    Public Property Department() As String
        Get
            Return _Department
        End Get
        Set(ByVal Value As String)
            _Department = Value
        End Set
    End Property
    Public Property Division() As String
        Get
            Return _Division
        End Get
        Set(ByVal Value As String)
            _Division = Value
        End Set
    End Property
    Public Property Location() As String
        Get
            Return _Location
        End Get
        Set(ByVal Value As String)
            _Location = Value
        End Set
    End Property
    Public Property ReviewerName() As String
        Get
            Return _ReviewerName
        End Get
        Set(ByVal Value As String)
            _ReviewerName = Value
        End Set
    End Property
    Public Property ReviewerTitle() As String
        Get
            Return _ReviewerTitle
        End Get
        Set(ByVal Value As String)
            _ReviewerTitle = Value
        End Set
    End Property
    Public Property LastReviewDate() As Date
        Get
            Return _LastReviewDate
        End Get
        Set(ByVal Value As Date)
            _LastReviewDate = Value
        End Set
    End Property
    Public Property NextReviewDate() As Date
        Get
            Return _NextReviewDate
        End Get
        Set(ByVal Value As Date)
            _NextReviewDate = Value
        End Set
    End Property
    Public Property Salary() As Double
        Get
            Return _Salary
        End Get
        Set(ByVal Value As Double)
            _Salary = Value
        End Set
    End Property
    Public Property SalaryCur() As String
        Get
            Return _SalaryCur
        End Get
        Set(ByVal Value As String)
            _SalaryCur = Value
        End Set
    End Property
    Public Property Frequency() As String
        Get
            Return _Frequency
        End Get
        Set(ByVal Value As String)
            _Frequency = Value
        End Set
    End Property
    Public Property SalaryGrade() As String
        Get
            Return _SalaryGrade
        End Get
        Set(ByVal Value As String)
            _SalaryGrade = Value
        End Set
    End Property
    Public Property taxstatus() As String
        Get
            Return _taxstatus
        End Get
        Set(ByVal Value As String)
            _taxstatus = Value
        End Set
    End Property
    Public Property UDF1() As String
        Get
            Return _UDF1
        End Get
        Set(ByVal Value As String)
            _UDF1 = Value
        End Set
    End Property
    Public Property UDF2() As String
        Get
            Return _UDF2
        End Get
        Set(ByVal Value As String)
            _UDF2 = Value
        End Set
    End Property
    Public Property UDF3() As String
        Get
            Return _UDF3
        End Get
        Set(ByVal Value As String)
            _UDF3 = Value
        End Set
    End Property
    Public Property UDF4() As String
        Get
            Return _UDF4
        End Get
        Set(ByVal Value As String)
            _UDF4 = Value
        End Set
    End Property
    Public Property ReviewFormName() As String
        Get
            Return _ReviewFormName
        End Get
        Set(ByVal Value As String)
            _ReviewFormName = Value
        End Set
    End Property
    ''' <summary>
    ''' Loads the requested form design before storing the ID, so on failure ReviewFormID and the
    ''' current form stay as they were and ErrMsg holds the reason.
    ''' </summary>
    Public Property ReviewFormID() As Long
        Get
            Return _ReviewFormID
        End Get
        Set(ByVal Value As Long)
            _Errmsg = ""
            ' A new designer is opened with the current designer's database path and
            ' configuration, so a form design must already be set before this setter is used.
            Dim o As New FormReviewDesigner(FormDesigner.dbPath, FormDesigner.dbConfig)
            If o.ErrMessage.Trim() <> "" Then
                _Errmsg = o.ErrMessage
            Else
                ' The Long value is narrowed with CInt for GetForm, so it must fit in the Integer
                ' range.
                o.GetForm(CInt(Value))
                If o.ErrMessage.Trim() <> "" Then
                    _Errmsg = o.ErrMessage
                Else
                    ' Only after a successful load do the ID and designer change, and
                    ' LoadCompetency then adds one competency row for each element of the new
                    ' form.
                    _ReviewFormID = Value
                    _oForm = o
                    _dtCompetency.Rows.Clear()
                    LoadCompetency()
                    LoadSummary()
                End If
            End If
        End Set
    End Property
    Public Property ElementsSectionOverallRating() As String
        Get
            Return _ElementsSectionOverallRating
        End Get
        Set(ByVal Value As String)
            _ElementsSectionOverallRating = Value
        End Set
    End Property
    Public Property ElementsSectionOverallRatingText() As String
        Get
            Return _ElementsSectionOverallRatingText
        End Get
        Set(ByVal Value As String)
            _ElementsSectionOverallRatingText = Value
        End Set
    End Property
    Public Property GoalsSectionOverallRating() As String
        Get
            Return _GoalsSectionOverallRating
        End Get
        Set(ByVal Value As String)
            _GoalsSectionOverallRating = Value
        End Set
    End Property
    Public Property GoalsSectionOverallRatingText() As String
        Get
            Return _GoalsSectionOverallRatingText
        End Get
        Set(ByVal Value As String)
            _GoalsSectionOverallRatingText = Value
        End Set
    End Property
    Public Property SummarySectionOverallRating() As String
        Get
            Return _SummarySectionOverallRating
        End Get
        Set(ByVal Value As String)
            _SummarySectionOverallRating = Value
        End Set
    End Property
    Public Property SummarySectionOverallRatingText() As String
        Get
            Return _SummarySectionOverallRatingText
        End Get
        Set(ByVal Value As String)
            _SummarySectionOverallRatingText = Value
        End Set
    End Property
    Public Property ElementsSectionWeight() As String
        Get
            Return _ElementsSectionWeight
        End Get
        Set(ByVal Value As String)
            _ElementsSectionWeight = Value
        End Set
    End Property
    Public Property GoalsSectionWeight() As String
        Get
            Return _GoalsSectionWeight
        End Get
        Set(ByVal Value As String)
            _GoalsSectionWeight = Value
        End Set
    End Property
    Public Property ReviewDocument() As String
        Get
            Return _ReviewDocument
        End Get
        Set(ByVal Value As String)
            _ReviewDocument = Value
        End Set
    End Property
    Public ReadOnly Property ReviewInUseByUserID() As String
        Get
            Return _ReviewInUseByUserID
        End Get
    End Property
    Public ReadOnly Property ElementVersion() As String
        Get
            Return _ElementVersion
        End Get
    End Property
    Public Property Completed() As Boolean
        Get
            Return _Completed
        End Get
        Set(ByVal Value As Boolean)
            _Completed = Value
        End Set
    End Property


    ''' <summary>
    ''' The database connection created in the constructor; it stays Nothing when the object was
    ''' built with a missing editor, form or path.
    ''' </summary>
    Public ReadOnly Property DataBase() As clsDatabase
        Get
            Return oDB
        End Get
    End Property
    Public ReadOnly Property ConnectionStr() As String
        Get
            Return _cnStr
        End Get
    End Property
    Public ReadOnly Property dbPathTree() As String
        Get
            Return _dbPath
        End Get
    End Property
    Public ReadOnly Property FormDesigner() As FormReviewDesigner
        Get
            Return _oForm
        End Get
    End Property
    ''' <summary>
    ''' Adds the class tag only when a message exists; for example, a stored "Review Form ID is not
    ''' set." is returned as "[clsDocReview] Review Form ID is not set.", and a blank message is
    ''' returned as "".
    ''' </summary>
    Public ReadOnly Property ErrMsg() As String
        Get
            Return IIf(_Errmsg.Trim() = "", "", "[clsDocReview] " & _Errmsg)
        End Get
    End Property
    Public Property FormatDate() As String
        Get
            Return _FormatDate
        End Get
        Set(ByVal Value As String)
            _FormatDate = Value
        End Set
    End Property

    Public Property dbConfigPath() As String
        Get
            Return _dbConfigPath
        End Get
        Set(ByVal Value As String)
            _dbConfigPath = Value
        End Set
    End Property
    Public Property HeadingFontSize() As Integer
        Get
            Return _HeadingFontSize
        End Get
        Set(ByVal Value As Integer)
            _HeadingFontSize = Value
        End Set
    End Property
    Public Property HeadingFontName() As String
        Get
            Return _HeadingFontName
        End Get
        Set(ByVal Value As String)
            _HeadingFontName = Value
        End Set
    End Property
    Public Property SectionFontSize() As Integer
        Get
            Return _SectionFontSize
        End Get
        Set(ByVal Value As Integer)
            _SectionFontSize = Value
        End Set
    End Property
    Public Property SectionFontName() As String
        Get
            Return _SectionFontName
        End Get
        Set(ByVal Value As String)
            _SectionFontName = Value
        End Set
    End Property
    Public Property CompanyFontName() As String
        Get
            Return _CompanyFontName
        End Get
        Set(ByVal Value As String)
            _CompanyFontName = Value
        End Set
    End Property
    Public Property CompanyFontSize() As Integer
        Get
            Return _CompanyFontSize
        End Get
        Set(ByVal Value As Integer)
            _CompanyFontSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Plain setter with no null check; code that uses _Tern relies on this being set.
    ''' </summary>
    Public Property Tern() As SubSystems.TE.Tern
        Get
            Return _Tern
        End Get
        Set(ByVal Value As SubSystems.TE.Tern)
            _Tern = Value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Adds one unrated competency row for each element row of the current form design. Rating and
    ''' text columns start empty and RatingVal starts at 0, while the element's Weight is copied as
    ''' it is.
    ''' </summary>
    Private Sub LoadCompetency()
        ' A form ID of 0 or -1 means no form is loaded, so the table is left as it is.
        If ReviewFormID() > 0 Then
            Dim oRow, nRow As DataRow
            For Each oRow In FormDesigner.FormElements.Rows
                nRow = _dtCompetency.NewRow
                nRow("elementID") = oRow("elementID")
                ' A non-blank sub-name takes the place of the element name; for example, subname
                ' "Teamwork" gives "Teamwork", and a blank subname falls back to elementName.
                If oRow("subname").ToString.Trim() <> "" Then
                    nRow("Competency") = oRow("subname")
                Else
                    nRow("Competency") = oRow("elementName")
                End If
                nRow("Rating") = ""
                nRow("RatingVal") = 0
                nRow("RatingText") = ""
                nRow("Weight") = oRow("Weight")
                nRow("EmpSupportText") = ""
                _dtCompetency.Rows.Add(nRow)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Empties the summary table and adds one row for each summary section of the current form.
    ''' </summary>
    Private Sub LoadSummary()
        _dtSummary.Rows.Clear()
        ' Summary rows are created only when a form is loaded, and only for the sections handled
        ' below.
        If ReviewFormID() > 0 Then
            For Each oRow As DataRow In FormDesigner.FormSections.Rows
                ' Only section IDs 22 and 24 get summary rows: 22 is labelled "Competencies" and
                ' 24 "Current Goals"; every other section is skipped.
                If oRow("SectionID") = 22 Or oRow("SectionID") = 24 Then
                    Dim nRow As DataRow = _dtSummary.NewRow
                    If oRow("SectionID") = 22 Then
                        nRow("Section") = "Competencies"
                    Else
                        nRow("Section") = "Current Goals"
                    End If
                    nRow("SectionID") = oRow("SectionID")
                    ' A null SectionWeight is stored as 0 so the Double column always has a value.
                    nRow("Weight") = IIf(IsDBNull(oRow("SectionWeight")), 0, oRow("SectionWeight"))
                    ' For example, a SectionWeight of 40 gives "40%", and a null weight gives
                    ' "0%".
                    nRow("WeightText") = IIf(IsDBNull(oRow("SectionWeight")), 0, oRow("SectionWeight")) & "%"
                    nRow("RatingVal") = 0
                    nRow("Rating") = ""
                    _dtSummary.Rows.Add(nRow)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Resets every review field to its default, sets an editor flag, and rebuilds the six working
    ''' tables from the current form design. Both constructors call it after _oForm is set.
    ''' </summary>
    Private Sub InitilizeComponent()

        ' These reset values match the field initialisers, except _ElementVersion, which is set to
        ' "1" here.
        _ReviewID = -1
        _EmployeeTreeID = -1
        _EmployeeName = ""
        _ReviewerID = ""
        _startDate = "1900-01-01"
        _endDate = "1900-01-01"
        _ReviewName = ""
        _Gender = True
        _JobTitle = ""
        _JobCode = ""
        _Department = ""
        _Division = ""
        _Location = ""
        _ReviewerName = ""
        _ReviewerTitle = ""
        _LastReviewDate = "1900-01-01"
        _NextReviewDate = "1900-01-01"
        _Salary = 0
        _SalaryCur = ""
        _Frequency = ""
        _SalaryGrade = ""
        _taxstatus = ""
        _UDF1 = ""
        _UDF2 = ""
        _UDF3 = ""
        _UDF4 = ""
        _ReviewFormName = ""
        _ReviewFormID = -1
        _ElementsSectionOverallRating = ""
        _ElementsSectionOverallRatingText = ""
        _GoalsSectionOverallRating = ""
        _GoalsSectionOverallRatingText = ""
        _SummarySectionOverallRating = ""
        _SummarySectionOverallRatingText = ""
        _ElementsSectionWeight = ""
        _GoalsSectionWeight = ""
        _ReviewDocument = ""
        _ReviewInUseByUserID = ""
        _ElementVersion = "1"
        _Completed = False
        _ReviewMode = 1
        _ReviewStatus = 1
        _Seq = 0
        _isFinalDoc = False
        _ReviewerComment = ""
        _EmpComment = ""

        ' Any exception from the editor is caught and dropped, so table setup still runs when the
        ' flag cannot be set.
        If _Tern IsNot Nothing Then
            Try
                _Tern.TerSetFlags2(True, 64 * 1024)
            Catch ex As Exception
                Dim IsxErr As String = ex.Message
            End Try
        End If
        ' The form ID is taken from the designer, so the table loading below depends on the
        ' designer holding a saved form.
        _ReviewFormID = FormDesigner.FormID()

        ' Column names here must match the names LoadCompetency writes, or adding a row will fail.
        _dtCompetency = New DataTable()
        With _dtCompetency.Columns
            .Add(New DataColumn("elementID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Competency", Type.GetType("System.String")))
            .Add(New DataColumn("Weight", Type.GetType("System.String")))
            .Add(New DataColumn("Rating", Type.GetType("System.String")))
            .Add(New DataColumn("RatingVal", Type.GetType("System.Double")))
            .Add(New DataColumn("RatingText", Type.GetType("System.String")))
            .Add(New DataColumn("EmpSupportText", Type.GetType("System.String")))
        End With
        ' The table must be created before this call, because LoadCompetency fills _dtCompetency
        ' directly.
        LoadCompetency()

        ' Current goals start empty, with target, achieved, percentage and rating value held as
        ' Double and the due date as DateTime.
        _dtCurrentGoals = New DataTable()
        With _dtCurrentGoals.Columns
            .Add(New DataColumn("ID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Title", Type.GetType("System.String")))
            .Add(New DataColumn("Weight", Type.GetType("System.String")))
            .Add(New DataColumn("Target", Type.GetType("System.Double")))
            .Add(New DataColumn("Achieve", Type.GetType("System.Double")))
            .Add(New DataColumn("PCT", Type.GetType("System.Double")))
            .Add(New DataColumn("RatingVal", Type.GetType("System.Double")))
            .Add(New DataColumn("Rating", Type.GetType("System.String")))
            .Add(New DataColumn("Result", Type.GetType("System.String")))
            .Add(New DataColumn("Description", Type.GetType("System.String")))
            .Add(New DataColumn("Measurement", Type.GetType("System.String")))
            .Add(New DataColumn("DueDate", Type.GetType("System.DateTime")))
            .Add(New DataColumn("Category", Type.GetType("System.String")))
        End With

        ' Future goals start empty and hold only an ID, title, due date and weight text.
        _dtFutureGoals = New DataTable()
        With _dtFutureGoals.Columns
            .Add(New DataColumn("ID", Type.GetType("System.Int32")))
            .Add(New DataColumn("Title", Type.GetType("System.String")))
            .Add(New DataColumn("DueDate", Type.GetType("System.DateTime")))
            .Add(New DataColumn("Weight", Type.GetType("System.String")))
        End With

        ' The summary keeps each section's weight both as a number for calculation and as display
        ' text with a percent sign.
        _dtSummary = New DataTable()
        With _dtSummary.Columns
            .Add(New DataColumn("Section", Type.GetType("System.String")))
            .Add(New DataColumn("Weight", Type.GetType("System.Double")))
            .Add(New DataColumn("WeightText", Type.GetType("System.String")))
            .Add(New DataColumn("RatingVal", Type.GetType("System.Double")))
            .Add(New DataColumn("Rating", Type.GetType("System.String")))
            .Add(New DataColumn("SectionID", Type.GetType("System.Int16")))
        End With

        LoadSummary()

        ' Factor ratings start empty; IDs, codes and rates are held as Int16.
        _dtRating = New DataTable()
        With _dtRating.Columns
            .Add(New DataColumn("elementID", Type.GetType("System.Int16")))
            .Add(New DataColumn("code", Type.GetType("System.Int16")))
            .Add(New DataColumn("Desc", Type.GetType("System.String")))
            .Add(New DataColumn("Rate", Type.GetType("System.Int16")))
        End With

        ' Reviewers start empty, each row holding an employee tree ID, full name, job title and
        ' review type.
        _dtReviewer = New DataTable()
        With _dtReviewer.Columns
            .Add(New DataColumn("employeeTreeID", Type.GetType("System.Int32")))
            .Add(New DataColumn("FullName", Type.GetType("System.String")))
            .Add(New DataColumn("JobTitle", Type.GetType("System.String")))
            .Add(New DataColumn("ReviewType", Type.GetType("System.String")))
        End With

    End Sub

    ''' <summary>
    ''' Same steps as AppendTextTable, but it writes into the private tmpTern editor rather than the
    ''' caller's document.
    ''' </summary>
    Private Sub AppendTextTableTMP(ByVal iTblSeq As Integer, ByVal vText As String, ByRef cRow As Integer, ByVal cCOl As Integer, _
                            ByVal fontname As String, ByVal fontsize As Integer, ByVal fontcolor As Double, _
                            Optional ByVal isBold As Boolean = False, Optional ByVal isAtEnd As Boolean = False)
        Dim ok As Boolean
        ' isAtEnd only changes the fourth TerPosTable argument, from 0 to 1.
        If isAtEnd Then
            ok = tmpTern.TerPosTable(iTblSeq, cRow, cCOl, 1, False)
        Else
            ok = tmpTern.TerPosTable(iTblSeq, cRow, cCOl, 0, False)
        End If
        ok = tmpTern.SetTerFont(fontname, True)
        ok = tmpTern.SetTerPointSize(fontsize, True)
        ' The Double colour is converted with CInt and read by Color.FromArgb as a packed ARGB
        ' value, so it must fit in the Integer range.
        ok = tmpTern.SetTerColor(System.Drawing.Color.FromArgb(CInt(fontcolor)), True)
        ' Character style 2 is switched on or off by isBold, like the font, size and colour
        ' settings above.
        ok = tmpTern.SetTerCharStyle(2, isBold, True)
        ' Text is inserted at the table cell chosen above, using the font, size, colour and style
        ' just set.
        ok = tmpTern.InsertTerText(vText, True)
        tmpTern.Refresh()

    End Sub
    ''' <summary>
    ''' Moves the caret of the caller's editor into cell (cRow, cCOl) of table iTblSeq, sets font,
    ''' size, colour and style, then inserts vText there and refreshes the control. cRow is passed
    ''' ByRef but this method does not change it.
    ''' </summary>
    Private Sub AppendTextTable(ByVal iTblSeq As Integer, ByVal vText As String, ByRef cRow As Integer, ByVal cCOl As Integer, _
                            ByVal fontname As String, ByVal fontsize As Integer, ByVal fontcolor As Double, _
                            ByVal isBold As Boolean, Optional ByVal isAtEnd As Boolean = False)
        Dim ok As Boolean
        If isAtEnd Then
            ok = _Tern.TerPosTable(iTblSeq, cRow, cCOl, 1, False)
        Else
            ok = _Tern.TerPosTable(iTblSeq, cRow, cCOl, 0, False)
        End If
        ok = _Tern.SetTerFont(fontname, True)
        ok = _Tern.SetTerPointSize(fontsize, True)
        ok = _Tern.SetTerColor(System.Drawing.Color.FromArgb(CInt(fontcolor)), True)
        ok = _Tern.SetTerCharStyle(2, isBold, True)
        ok = _Tern.InsertTerText(vText, True)
        _Tern.Refresh()

    End Sub

    ''' <summary>
    ''' Finds the editor line where current-goal rows begin and returns it through oLine. It starts
    ''' at the SECTION_24 field and moves past that section's remark block when one exists.
    ''' </summary>
    Private Function StartCurrGoalRow(ByRef oLine As Integer) As Boolean
        Dim StartLine As Integer = 0
        StartLine = -1
        ' Field positioning and the cursor read that follows keep their order, because
        ' GetTerCursorPos reports wherever the earlier call left the caret.
        res = _Tern.TerLocateField(0, "SECTION_24", True, True)
        res = _Tern.GetTerCursorPos(StartLine, 0)
        ' Without a remark field, oLine is the line of the SECTION_24 field itself.
        If SectionIsExist("SECTION_24_REMARK") Then
            res = _Tern.TerLocateField(0, "SECTION_24_REMARK", True, True)
            res = _Tern.GetTerCursorPos(StartLine, 0)
            ' The caret is moved from the remark field to the END_SECTION_REMARK tag, and that
            ' tag's line becomes the starting point for the field search.
            res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
            res = _Tern.GetTerCursorPos(StartLine, 0)
            Dim oStat, EndLine As Integer
            oStat = 0
            EndLine = StartLine
            ' The search starts at the tag's line, and EndLine is passed ByRef; only a successful
            ' search moves the start to the line it returns, otherwise the tag's line is kept.
            res = _Tern.TerLocateFieldChar(2, "", False, EndLine, oStat, True)
            If res Then
                StartLine = EndLine
            End If

        End If
        ' oLine is the only result given back to the caller.
        oLine = StartLine
    End Function

    ''' <summary>
    ''' Right-aligns trimmed text inside a field of Len characters by putting spaces in front of it.
    ''' </summary>
    Private Function SetRightText(ByVal iText As String, ByVal Len As Integer) As String
        SetRightText = ""
        iText = iText.Trim()
        If iText.Length() < Len Then
            ' For example, "42" with Len 5 gets three spaces and becomes "   42".
            For i = 1 To Len - iText.Length()
                SetRightText = SetRightText & " "
            Next
            SetRightText = SetRightText & iText
        Else
            SetRightText = iText
        End If
    End Function

End Class
