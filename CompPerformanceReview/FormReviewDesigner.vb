Imports OleDb

''' <summary>
''' Holds one appraisal form design in memory and moves it to and from the form database through
''' oDB. GetForm fills the fields and tables, callers edit them through the properties, and
''' SaveFormDesigner writes everything back. The rating helpers read the FormRatings table that
''' GetForm loaded. Each public method clears _ErrMsg on entry, and on failure it returns False or
''' -1 with the reason in ErrMessage instead of throwing.
''' </summary>
Public Class FormReviewDesigner
    ''' <summary>
    ''' Reason for the last failure. Every public method resets it on entry, so read ErrMessage
    ''' right after the call that failed.
    ''' </summary>
    Private _ErrMsg As String = ""

    ''' <summary>
    ''' -1 means no stored form is loaded, and SaveFormDesigner then inserts a new Forms row.
    ''' GetForm and a successful insert set it to the stored key.
    ''' </summary>
    Private _FormID As Int64 = -1
    Private _FormName As String = ""
    Private _IncludeNumeric As Boolean = False
    Private _IncludeFactors As Boolean = False
    Private _IncludeRatingDescription As Boolean = False
    Private _DisplayRatingScale As Boolean = False
    ''' <summary>
    ''' Sets the direction of the rating scale. SetLimitHighLow picks different rating IDs by it,
    ''' and the VAL lookups sort ratings by RatingID ascending when True and descending when False.
    ''' </summary>
    Private _OneLowest As Boolean = False
    ''' <summary>
    ''' Loaded from the Forms row and read-only to callers. While it is True, SaveFormDesigner
    ''' refuses a plain save and accepts only Save As, which sets it to False.
    ''' </summary>
    Private _Supplied As Boolean = False
    Private _ElementWeightingEnabled As Boolean = False
    Private _GoalWeightingEnabled As Boolean = False
    ''' <summary>
    ''' The one flag that defaults to True, so a new form is stored with WeightAsPercentage on
    ''' unless a caller changes it.
    ''' </summary>
    Private _WeightAsPercentage As Boolean = True
    Private _UserDefinedSectionWeights As Boolean = False
    Private _UserDefinedElementWeights As Boolean = False
    Private _IncludeForm As Boolean = False
    Private _BriefcaseForm As Boolean = False
    Private _ReviewTitle As String = ""
    ''' <summary>
    ''' SetLimitHighLow assigns limits only for 3 to 7 levels. Any other count leaves LimitLow and
    ''' LimitHigh at their current values.
    ''' </summary>
    Private _NumberOfRatingLevels As Integer = 0
    ''' <summary>
    ''' GetForm maps a null DevPlanPosition in the Forms row to 0.
    ''' </summary>
    Private _DevPlanPosition As Integer = 0

    ''' <summary>
    ''' These defaults stay until GetForm runs SetLimitHighLow. After that, each holds the
    ''' BreakpointLower of a chosen rating, or -1 when that RatingID is absent.
    ''' </summary>
    Private _LimitHigh As Double = 4
    Private _LimitLow As Double = 2
    Public ReadOnly Property LimitHigh() As Double
        Get
            Return _LimitHigh
        End Get
    End Property
    Public ReadOnly Property LimitLow() As Double
        Get
            Return _LimitLow
        End Get
    End Property

    ''' <summary>
    ''' Working tables for the child rows. InitializeData gives them their columns, GetForm fills
    ''' them and SaveFormDesigner writes them back in row order.
    ''' </summary>
    Private _dtFormGoalCategory As DataTable = Nothing
    Private _dtFormFields As DataTable = Nothing
    Private _dtFormElements As DataTable = Nothing
    Private _dtFormRatings As DataTable = Nothing
    Private _dtFormSections As DataTable = Nothing
    Private _dtSubSectionAlias As DataTable = Nothing

    ''' <summary>
    ''' Data access wrapper over the form database. InitializeData replaces it with a new instance
    ''' each time it runs.
    ''' </summary>
    Private oDB As clsDatabase = Nothing
    Private _dbPath As String = ""
    ''' <summary>
    ''' Path of the database that Configuration reads in GetForm to turn element, field and section
    ''' IDs into display names.
    ''' </summary>
    Private _dbConfig As String = ""

    Public ReadOnly Property Database() As clsDatabase
        Get
            Return oDB
        End Get
    End Property

    Public ReadOnly Property dbConfig() As String
        Get
            Return _dbConfig
        End Get
    End Property

    Public ReadOnly Property dbPath() As String
        Get
            Return _dbPath
        End Get
    End Property

    Public ReadOnly Property ErrMessage() As String
        Get
            ' Adds a fixed prefix so the caller can tell the message came from this class. An
            ' empty or blank message stays empty.
            Return IIf(_ErrMsg.Trim = "", "", "[Performance Review Designer] " & _ErrMsg)
        End Get
    End Property

    Public ReadOnly Property FormID() As Int64
        Get
            Return _FormID
        End Get
    End Property
    Public Property FormName() As String
        Get
            Return _FormName
        End Get
        Set(ByVal value As String)
            _FormName = value
        End Set
    End Property
    Public Property IncludeNumeric() As Boolean
        Get
            Return _IncludeNumeric
        End Get
        Set(ByVal value As Boolean)
            _IncludeNumeric = value
        End Set
    End Property
    Public Property IncludeFactors() As Boolean
        Get
            Return _IncludeFactors
        End Get
        Set(ByVal value As Boolean)
            _IncludeFactors = value
        End Set
    End Property
    Public Property IncludeRatingDescription() As Boolean
        Get
            Return _IncludeRatingDescription
        End Get
        Set(ByVal value As Boolean)
            _IncludeRatingDescription = value
        End Set
    End Property
    Public Property DisplayRatingScale() As Boolean
        Get
            Return _DisplayRatingScale
        End Get
        Set(ByVal value As Boolean)
            _DisplayRatingScale = value
        End Set
    End Property
    Public Property OneLowest() As Boolean
        Get
            Return _OneLowest
        End Get
        Set(ByVal value As Boolean)
            _OneLowest = value
        End Set
    End Property
    Public ReadOnly Property Supplied() As Boolean
        Get
            Return _Supplied
        End Get
    End Property
    Public Property ElementWeightingEnabled() As Boolean
        Get
            Return _ElementWeightingEnabled
        End Get
        Set(ByVal value As Boolean)
            _ElementWeightingEnabled = value
        End Set
    End Property
    Public Property GoalWeightingEnabled() As Boolean
        Get
            Return _GoalWeightingEnabled
        End Get
        Set(ByVal value As Boolean)
            _GoalWeightingEnabled = value
        End Set
    End Property
    Public Property WeightAsPercentage() As Boolean
        Get
            Return _WeightAsPercentage
        End Get
        Set(ByVal value As Boolean)
            _WeightAsPercentage = value
        End Set
    End Property
    Public Property UserDefinedSectionWeights() As Boolean
        Get
            Return _UserDefinedSectionWeights
        End Get
        Set(ByVal value As Boolean)
            _UserDefinedSectionWeights = value
        End Set
    End Property
    Public Property UserDefinedElementWeights() As Boolean
        Get
            Return _UserDefinedElementWeights
        End Get
        Set(ByVal value As Boolean)
            _UserDefinedElementWeights = value
        End Set
    End Property
    Public Property IncludeForm() As Boolean
        Get
            Return _IncludeForm
        End Get
        Set(ByVal value As Boolean)
            _IncludeForm = value
        End Set
    End Property
    Public Property BriefcaseForm() As Boolean
        Get
            Return _BriefcaseForm
        End Get
        Set(ByVal value As Boolean)
            _BriefcaseForm = value
        End Set
    End Property
    Public Property ReviewTitle() As String
        Get
            Return _ReviewTitle
        End Get
        Set(ByVal value As String)
            _ReviewTitle = value
        End Set
    End Property
    Public Property NumberOfRatingLevels() As Integer
        Get
            Return _NumberOfRatingLevels
        End Get
        Set(ByVal value As Integer)
            _NumberOfRatingLevels = value
        End Set
    End Property
    Public Property DevPlanPosition() As Integer
        Get
            Return _DevPlanPosition
        End Get
        Set(ByVal value As Integer)
            _DevPlanPosition = value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out a copy, so edits to the returned table change nothing here until the
    ''' caller assigns it back through the setter. The setter empties the current table's rows and
    ''' then stores a copy of value. Passing Nothing throws after the old rows have already been
    ''' cleared.
    ''' </summary>
    Public Property FormGoalCategory() As DataTable
        Get
            Return _dtFormGoalCategory.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtFormGoalCategory.Rows.Clear()
            _dtFormGoalCategory = value.Copy
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other table properties, this getter returns the live table, so a caller can add
    ''' or remove heading rows directly. The setter still empties the old table and stores a copy.
    ''' </summary>
    Public Property FormFields() As DataTable
        Get
            Return _dtFormFields
        End Get
        Set(ByVal value As DataTable)
            _dtFormFields.Rows.Clear()
            _dtFormFields = value.Copy
        End Set
    End Property
    Public Property FormElements() As DataTable
        Get
            Return _dtFormElements.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtFormElements.Rows.Clear()
            _dtFormElements = value.Copy
        End Set
    End Property
    Public Property FormRatings() As DataTable
        Get
            Return _dtFormRatings.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtFormRatings.Rows.Clear()
            _dtFormRatings = value.Copy
        End Set
    End Property
    Public Property FormSections() As DataTable
        Get
            Return _dtFormSections.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtFormSections.Rows.Clear()
            _dtFormSections = value.Copy
        End Set
    End Property
    Public Property SubSectionAlias() As DataTable
        Get
            Return _dtSubSectionAlias.Copy
        End Get
        Set(ByVal value As DataTable)
            _dtSubSectionAlias.Rows.Clear()
            _dtSubSectionAlias = value.Copy
        End Set
    End Property

    ''' <summary>
    ''' Builds empty tables with the column names and types that GetForm fills and SaveFormDesigner
    ''' reads. A new form therefore starts with no headings, competencies, ratings, sections or goal
    ''' categories. Any exception is caught into _ErrMsg, which can leave the later tables unbuilt.
    ''' </summary>
    Private Sub InitializeData()
        Try

            _dtFormElements = New DataTable
            With _dtFormElements.Columns
                .Add(New DataColumn("ElementID", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("ElementName", System.Type.GetType("System.String")))
                .Add(New DataColumn("ElementType", System.Type.GetType("System.String")))
                .Add(New DataColumn("SubName", System.Type.GetType("System.String")))
                ' Weight is kept as text so a value such as 25% keeps its trailing percent sign.
                ' SaveFormDesigner removes the sign when it writes the value.
                .Add(New DataColumn("Weight", System.Type.GetType("System.String")))
                .Add(New DataColumn("ElementExplanatoryText", System.Type.GetType("System.String")))
            End With
            _dtFormFields = New DataTable
            With _dtFormFields.Columns
                .Add(New DataColumn("FieldID", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("FieldName", System.Type.GetType("System.String")))
                .Add(New DataColumn("SubName", System.Type.GetType("System.String")))
            End With
            _dtFormRatings = New DataTable
            With _dtFormRatings.Columns
                .Add(New DataColumn("RatingID", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("RatingNumeric", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("RatingText", System.Type.GetType("System.String")))
                ' The lower and upper breakpoints give each rating's score range. SetLimitHighLow
                ' reads BreakpointLower, and the VAL lookups filter on both.
                .Add(New DataColumn("BreakpointLower", System.Type.GetType("System.Double")))
                .Add(New DataColumn("BreakpointUpper", System.Type.GetType("System.Double")))
            End With
            _dtFormSections = New DataTable
            With _dtFormSections.Columns
                .Add(New DataColumn("SectionID", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("Section", System.Type.GetType("System.String")))
                .Add(New DataColumn("SubName", System.Type.GetType("System.String")))
                .Add(New DataColumn("SectionExplanatoryText", System.Type.GetType("System.String")))
                ' SectionWeight is text for the same reason as the element Weight column, and it
                ' is written back with the same percent handling.
                .Add(New DataColumn("SectionWeight", System.Type.GetType("System.String")))
            End With

            _dtSubSectionAlias = New DataTable
            With _dtSubSectionAlias.Columns
                .Add(New DataColumn("SectionID", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("SubSectionID", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("SubSectionAlias", System.Type.GetType("System.String")))
            End With
            ' Seeds two blank aliases, SubSectionID 1 and 2 under SectionID 0, so an unsaved form
            ' still has sub-section rows to save. GetForm clears them before it loads the stored
            ' ones.
            Dim r As DataRow
            For i As Integer = 1 To 2
                r = _dtSubSectionAlias.NewRow
                r("SectionID") = 0
                r("SubSectionID") = i
                r("SubSectionAlias") = ""
                _dtSubSectionAlias.Rows.Add(r)

            Next

            _dtFormGoalCategory = New DataTable
            _dtFormGoalCategory.Columns.Add(New DataColumn("GoalCategoryName", System.Type.GetType("System.String")))

            ' Creates a fresh database object on every call, replacing the one the constructor
            ' made, and copies its error text into _ErrMsg.
            oDB = New clsDatabase(dbPath, "ADMIN", "", "")
            If oDB.ErrMessage.Trim <> "" Then
                _ErrMsg = oDB.ErrMessage
            End If
        Catch ex As Exception
            _ErrMsg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Derives the two limits from the lower breakpoints of ratings chosen by NumberOfRatingLevels
    ''' and OneLowest. For example, with five levels and OneLowest False, LimitLow becomes the
    ''' BreakpointLower of RatingID 1 and LimitHigh that of RatingID 3. It needs _dtFormRatings to
    ''' hold the form's ratings already, so GetForm calls it last.
    ''' </summary>
    Private Sub SetLimitHighLow()
        If OneLowest Then
            ' lowest ... lowest+1
            Select Case NumberOfRatingLevels
                Case 3 ' 2..2
                    ' GetRatingLowLimit resets _ErrMsg and sets it when a RatingID is missing. A
                    ' form without that rating therefore gets -1 as the limit, and ErrMessage
                    ' holds a message even though GetForm returns True.
                    _LimitLow = GetRatingLowLimit(2)
                    _LimitHigh = GetRatingLowLimit(2)
                Case 4 ' 2.. 3
                    _LimitLow = GetRatingLowLimit(2)
                    _LimitHigh = GetRatingLowLimit(3)
                Case 5 ' 2 .. 3
                    _LimitLow = GetRatingLowLimit(2)
                    _LimitHigh = GetRatingLowLimit(3)
                Case 6 ' 2... 4  
                    _LimitLow = GetRatingLowLimit(2)
                    _LimitHigh = GetRatingLowLimit(4)
                Case 7 ' 3 ... 5
                    _LimitLow = GetRatingLowLimit(3)
                    _LimitHigh = GetRatingLowLimit(5)
            End Select
        Else
            ' highest .. highest - 1
            Select Case NumberOfRatingLevels
                Case 3 ' 2..2
                    _LimitLow = GetRatingLowLimit(2)
                    _LimitHigh = GetRatingLowLimit(2)
                Case 4 ' 1..2
                    _LimitLow = GetRatingLowLimit(1)
                    _LimitHigh = GetRatingLowLimit(2)
                Case 5 ' 1 .. 3
                    _LimitLow = GetRatingLowLimit(1)
                    _LimitHigh = GetRatingLowLimit(3)
                Case 6 ' 2... 4
                    _LimitLow = GetRatingLowLimit(2)
                    _LimitHigh = GetRatingLowLimit(4)
                Case 7 ' 3 ... 5
                    _LimitLow = GetRatingLowLimit(3)
                    _LimitHigh = GetRatingLowLimit(5)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' An empty path stops here with only the error message set. No database object or tables
    ''' exist, so later calls fail inside their Try blocks and report the exception text.
    ''' </summary>
    Public Sub New(ByVal vdbPath As String, Optional ByVal vdbConfig As String = "")
        If vdbPath.Trim = "" Then
            _ErrMsg = "parameter vdbPath must be filled !"
            Exit Sub
        End If
        _dbPath = vdbPath
        If vdbConfig.Trim <> "" Then
            _dbConfig = vdbConfig
        Else
            ' When vdbConfig is not given, the config path is the text of vdbPath up to its last
            ' backslash with forms.mdb appended; a path with no backslash gives forms.mdb alone.
            Dim L As Integer = vdbPath.LastIndexOf("\")
            _dbConfig = vdbPath.Substring(0, L + 1) & "forms.mdb"
        End If
        ' oDB is always Nothing at this point in a new instance, and InitializeData replaces this
        ' object straight away.
        If oDB Is Nothing Then
            oDB = New clsDatabase(_dbPath, "", "", "")
        End If
        _ErrMsg = ""
        ' InitializeData reports a failed database open through _ErrMsg, so callers should check
        ' ErrMessage after constructing.
        InitializeData()

    End Sub

    ''' <summary>
    ''' Fills otbl with FormID and FormName ordered by name. When isAvailable is True, it lists only
    ''' forms flagged isAvailableForReview. Err.Raise turns a wrapper error into an exception, so
    ''' the Catch stores the message and returns False.
    ''' </summary>
    Public Function ListForm(ByRef otbl As DataTable, Optional ByVal isAvailable As Boolean = False) As Boolean
        _ErrMsg = ""
        Try
            otbl = oDB.GetDataTable("select [FormID], FormName from [Forms]" & _
                                      IIf(isAvailable, " where isAvailableForReview = TRUE ", "") & _
                                      " order by FormName")
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(1, , "Fail get existing form ...!" & vbCrLf & oDB.ErrMessage)
            End If
            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads one form in order: the Forms row into the scalar properties, each child table in turn
    ''' with names looked up through Configuration, and finally the rating limits. Any failed query
    ''' or lookup raises an error, so a partly loaded form returns False with the reason in
    ''' ErrMessage.
    ''' </summary>
    Public Function GetForm(ByVal FormId As Integer) As Boolean
        _ErrMsg = ""
        Try

            Dim tbl As DataTable
            Dim r, r2 As DataRow
            If FormId < 1 Then
                Err.Raise(1, , "FormID should be greater than ZERO ...!")
            End If

            ' Rebuilds every table and oDB so rows from a previously loaded form never mix with
            ' this one.
            InitializeData() ' clear all existing data first

            tbl = oDB.GetDataTable("select * from [Forms] where [FormId]=" & FormId)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(1, , oDB.ErrMessage)
            End If
            If tbl.Rows.Count = 0 Then
                Err.Raise(2, , "The selected form was not found ...!")
            End If
            r = tbl.Rows(0)
            ' Set before the remaining steps, so FormID already names this form if a later step
            ' fails.
            _FormID = r("FormID")

            FormName = r("FormName")
            ' Each value is converted implicitly from the row. A DBNull in any of these columns
            ' throws, and only DevPlanPosition maps null to 0.
            IncludeNumeric = r("IncludeNumeric")
            IncludeFactors = r("IncludeFactors")
            IncludeRatingDescription = r("IncludeRatingDescription")
            DisplayRatingScale = r("DisplayRatingScale")
            Me.OneLowest = r("OneLowest")
            _Supplied = r("Supplied")
            Me.ElementWeightingEnabled = r("ElementWeightingEnabled")
            Me.GoalWeightingEnabled = r("GoalWeightingEnabled")
            Me.WeightAsPercentage = r("WeightAsPercentage")
            Me.UserDefinedSectionWeights = r("UserDefinedSectionWeights")
            Me.UserDefinedElementWeights = r("UserDefinedElementWeights")
            Me.IncludeForm = r("IncludeForm")
            Me.NumberOfRatingLevels = r("NumberOfRatingLevels")
            Me.DevPlanPosition = IIf(IsDBNull(r("DevPlanPosition")), 0, r("DevPlanPosition"))
            Me.ReviewTitle = r("ReviewTitle")

            r = Nothing

            ' Opened once and reused for every element, field and section name lookup below.
            Dim oConfig As New Configuration(Me.dbConfig)
            If oConfig.ErrMessage.Trim <> "" Then
                Err.Raise(3, , oConfig.ErrMessage)
            End If
            Dim txt As String = ""


            ' elements
            tbl = oDB.GetDataTable("select * from FormElements where [FormID]=" & FormId & _
                                    " order by sequence")
            If oDB.ErrMessage <> "" Then
                Err.Raise(3, , "Fail get competency list ...!" & vbCrLf & oDB.ErrMessage)
            End If
            For Each r2 In tbl.Rows
                r = _dtFormElements.NewRow
                r("ElementID") = r2("ElementID")
                Dim ts As Integer = 0
                ' An element of type STD reads its name from the core source, and every other type
                ' reads from the supplied source.
                If r2("elementType") = "STD" Then
                    ts = Configuration.EnumSource.Core
                Else
                    ts = Configuration.EnumSource.Supplied
                End If
                ' txt is shared by all lookups and overwritten on each call, so it is copied into
                ' the row straight after a successful lookup.
                If Not oConfig.GetElementName(r2("elementID"), r2("elementType"), _
                                              ts, _
                                              txt) Then
                    Err.Raise(4, , "Fail get element name ...!" & vbCrLf & oConfig.ErrMessage)
                End If
                r("ElementName") = txt
                r("ElementType") = r2("ElementType")
                ' SetDefaultStringNull turns a null alias or text into an empty string, so the
                ' working table holds plain strings.
                r("SubName") = SetDefaultStringNull(r2("ElementAlias"))
                ' The weight is copied as stored, so a null stays DBNull and SaveFormDesigner
                ' writes it back as NULL.
                r("Weight") = r2("ElementWeight")
                r("ElementExplanatoryText") = SetDefaultStringNull(r2("ElementExplanatoryText"))
                _dtFormElements.Rows.Add(r)
            Next

            ' fields
            tbl = oDB.GetDataTable("select * from [FormFields] where [FormID]=" & FormId & _
                                    " order by sequence")
            If oDB.ErrMessage <> "" Then
                Err.Raise(3, , "Fail get field list ...!" & vbCrLf & oDB.ErrMessage)
            End If
            For Each r2 In tbl.Rows
                r = _dtFormFields.NewRow
                If Not oConfig.GetFieldDescription(r2("fieldID"), txt) Then
                    Err.Raise(4, , "Fail get field name ...!" & vbCrLf & oConfig.ErrMessage)
                End If
                r("fieldID") = r2("FieldID")
                r("FieldName") = txt
                r("SubName") = SetDefaultStringNull(r2("FieldAlias"))
                _dtFormFields.Rows.Add(r)
            Next

            ' ratings
            tbl = oDB.GetDataTable("select * from formRatings where [formID] = " & FormId & " order by ratingID")
            If oDB.ErrMessage <> "" Then
                Err.Raise(3, , "Fail get rating list ...!" & vbCrLf & oDB.ErrMessage)
            End If
            ' The ratings query orders by RatingID, so each row's position in FormRatings follows
            ' RatingID. GetRatingText's IDX mode relies on that order.
            For Each r2 In tbl.Rows
                r = _dtFormRatings.NewRow
                r("RatingID") = r2("RatingID")
                r("RatingNumeric") = r2("RatingNumeric")
                r("RatingText") = r2("RatingText")
                r("BreakpointLower") = r2("Breakpointlower")
                r("BreakpointUpper") = r2("BreakpointUpper")
                _dtFormRatings.Rows.Add(r)
            Next

            ' sections
            tbl = oDB.GetDataTable("select * from formSections where [formID] = " & FormId)
            If oDB.ErrMessage <> "" Then
                Err.Raise(3, , "Fail get section list ...!" & vbCrLf & oDB.ErrMessage)
            End If
            ' The sections query has no ORDER BY, so rows arrive in the order the database returns
            ' them. SaveFormDesigner renumbers Sequence from that order.
            For Each r2 In tbl.Rows
                r = _dtFormSections.NewRow
                If Not oConfig.GetSectionDescription(r2("SectionID"), txt) Then
                    Err.Raise(4, , "Fail get section name ...!" & vbCrLf & oConfig.ErrMessage)
                End If

                r("SectionID") = r2("SectionID")
                r("Section") = txt
                r("SubName") = SetDefaultStringNull(r2("SectionAlias"))
                r("SectionExplanatoryText") = SetDefaultStringNull(r2("SectionExplanatoryText"))
                r("SectionWeight") = r2("SectionWeight")
                _dtFormSections.Rows.Add(r)
            Next

            ' Sub Section

            tbl = oDB.GetDataTable("select * from SubSectionAlias where [formID] = " & FormId & " order by [formID], sectionID, SubSectionID")
            If oDB.ErrMessage <> "" Then
                Err.Raise(3, , "Fail get Sub Section ...!" & vbCrLf & oDB.ErrMessage)
            End If
            ' Drops the two rows seeded by InitializeData so only stored aliases remain. A form
            ' with none stored ends up with no sub-section rows.
            _dtSubSectionAlias.Rows.Clear()
            For Each r2 In tbl.Rows
                r = _dtSubSectionAlias.NewRow
                r("SectionID") = r2("SectionID")
                r("SubSectionID") = r2("SubSectionID")
                r("SubSectionAlias") = r2("SubSectionAlias")
                _dtSubSectionAlias.Rows.Add(r)
            Next

            ' Goal categories are stored by name only, with no ID or sequence column.
            tbl = oDB.GetDataTable("select * from formGoalCategories where [FormID] = " & FormId)
            If oDB.ErrMessage <> "" Then
                Err.Raise(3, , "Fail get Goal Category ...!" & vbCrLf & oDB.ErrMessage)
            End If
            For Each r2 In tbl.Rows
                r = _dtFormGoalCategory.NewRow

                r("GoalCategoryName") = r2("GoalCategoryName")
                _dtFormGoalCategory.Rows.Add(r)
            Next
            tbl = Nothing

            ' Must run after the ratings are loaded, because the limits come from FormRatings.
            SetLimitHighLow()

            System.GC.Collect()
            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps DBNull to an empty string and returns any other value converted to String.
    ''' </summary>
    Private Function SetDefaultStringNull(ByVal iFieldContent As Object) As String
        If IsDBNull(iFieldContent) Then
            Return ""
        End If
        Return iFieldContent
    End Function

    ''' <summary>
    ''' Validates the in-memory design, then writes the Forms row and replaces every child table's
    ''' rows for the form inside one transaction, so either everything is stored or nothing is. With
    ''' isSaveAs, a loaded form is stored as a new Forms row. Validation errors return False before
    ''' any database work starts.
    ''' </summary>
    Public Function SaveFormDesigner(Optional ByVal isSaveAs As Boolean = False) As Boolean
        _ErrMsg = ""

        Dim r() As DataRow
        Dim cmd As OleDbCommand
        Dim isInsertForm As Boolean

        Dim iFormId As Integer
        Dim tran As OleDbTransaction
        Dim txt As String = ""

        Try

            ' A supplied form can be written only as a copy, which keeps the stored supplied
            ' design unchanged.
            If Me.Supplied And (Not isSaveAs) Then
                txt = "The form name you have entered is one of the original, pre-designed form names." & vbCrLf & _
                      "To protect you from losing a pre-designed form, enter a different review form name."
                Err.Raise(1, , txt)
            End If
            If FormFields.Rows.Count < 1 Then
                txt = "REVIEW HEADING tab could not be empty." & vbCrLf & _
                      "Employee Name must be exist."
                Err.Raise(2, , txt)
            End If
            ' A heading row with FieldID 1 must be present, whatever other headings are chosen.
            r = FormFields.Select("FieldID = 1")
            If r.Length < 1 Then
                txt = "The EMPLOYEE NAME must be selected in the REVIEW HEADING tab so that it appears on the appraisal form."
                Err.Raise(3, , txt)
            End If

            If FormElements.Rows.Count > 0 Then
                ' Competencies can be saved only when section 22 is in the section list.
                r = FormSections.Select("sectionID=22")
                If r.Length < 1 Then
                    txt = "Performance competency should be selected in SECTION tab" & vbCrLf & _
                        ", otherwise remove all selected competency."
                    Err.Raise(4, , txt)
                End If
            End If

            If FormSections.Rows.Count < 1 Then
                txt = "SECTION tab could not be empty ..!"
                Err.Raise(5, , txt)
            End If


            ' At least one of sections 22, 24 or 11 must be present.
            r = FormSections.Select("sectionID=22 or sectionID = 24 or sectionID=11")
            If r.Length < 1 Then
                txt = "SECTION tab should consist Performance Competency or Current Goals or Summary."
                Err.Raise(6, , txt)
            End If

            ' Opens the connection only when it is closed, so a connection the wrapper left open
            ' is reused. Every command below runs on the transaction started next.
            cmd = oDB.Connection.CreateCommand
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If

            tran = oDB.Connection.BeginTransaction
            cmd.Transaction = tran

            iFormId = 0
            isInsertForm = False
            Try

                ' Inserts when nothing was loaded (FormID -1) or when a loaded form is saved as a
                ' copy. Otherwise it updates the loaded row in place.
                If FormID = -1 Or (FormID >= 1 And isSaveAs) Then 'new
                    ' The copy is stored as not supplied, which also lets later plain saves of it
                    ' pass the check above.
                    _Supplied = False
                    ' Booleans concatenate as True or False, which Jet SQL reads as boolean
                    ' literals. Text values double their single quotes so they stay inside the
                    ' quoted literal.
                    txt = "insert into [Forms] (formName, includeNumeric, includeFactors, includeRatingDescription, " & _
                        " displayRatingScale, onelowest, supplied, elementWeightingEnabled, goalWeightingEnabled, " & _
                        " weightAsPercentage, userDefinedSectionWeights, userDefinedElementWeights, " & _
                        " includeForm, briefcaseForm, reviewTitle, NumberOfRatingLevels, DevPlanPosition  ) values ( '" & _
                        FormName.Trim.Replace("'", "''") & "', " & _
                        IncludeNumeric & ", " & _
                        IncludeFactors & ", " & _
                        IncludeRatingDescription & ", " & _
                        DisplayRatingScale & ", " & _
                        OneLowest & ", " & Supplied & ", " & _
                        ElementWeightingEnabled & ", " & _
                        GoalWeightingEnabled & ", " & _
                        WeightAsPercentage & ", " & _
                        UserDefinedSectionWeights & ", " & _
                        UserDefinedElementWeights & ", " & _
                        IncludeForm & ", " & BriefcaseForm & ", " & _
                        "'" & ReviewTitle.Trim.Replace("'", "''") & "', " & _
                        NumberOfRatingLevels & ", " & _
                        DevPlanPosition & " ) "
                    cmd.CommandText = txt
                    cmd.ExecuteNonQuery()

                    isInsertForm = True

                    ' Reads back the new key as the highest FormID with this name, inside the same
                    ' transaction. If several forms share the name, the newest one is taken.
                    cmd.CommandText = "select max([formID]) from [Forms] where formName='" & FormName.Trim.Replace("'", "''") & "'"
                    iFormId = cmd.ExecuteScalar
                Else
                    iFormId = FormID
                    txt = "update [Forms] set  formName='" & FormName.Trim.Replace("'", "''") & "', " & _
                            " includeNumeric = " & IncludeNumeric & ", " & _
                            " includeFactors = " & IncludeFactors & ", " & _
                            " includeRatingDescription = " & IncludeRatingDescription & ", " & _
                            " displayRatingScale = " & DisplayRatingScale & ", " & _
                            " onelowest = " & OneLowest & ", " & _
                            " supplied = " & Supplied & ", " & _
                            " elementWeightingEnabled = " & ElementWeightingEnabled & ", " & _
                            " goalWeightingEnabled = " & GoalWeightingEnabled & ", " & _
                            " weightAsPercentage = " & WeightAsPercentage & ", " & _
                            " userDefinedSectionWeights = " & UserDefinedSectionWeights & ", " & _
                            " userDefinedElementWeights = " & UserDefinedElementWeights & ", " & _
                            " includeForm = " & IncludeForm & ", " & _
                            " briefcaseForm = " & BriefcaseForm & ", " & _
                            " reviewTitle = '" & ReviewTitle.Trim.Replace("'", "''") & "', " & _
                            " NumberOfRatingLevels = " & NumberOfRatingLevels & ", " & _
                            " DevPlanPosition = " & DevPlanPosition & _
                            "  where [FormID]=" & iFormId

                    cmd.CommandText = txt
                    cmd.ExecuteNonQuery()
                End If

                ' Each child table is replaced wholesale: the form's rows are deleted and every
                ' working row is inserted again. Sequence is set to the 1-based row position, so
                ' GetForm's order by sequence returns the rows in this order.
                cmd.CommandText = "delete from [FormElements] where [FormID] = " & iFormId
                cmd.ExecuteNonQuery()
                ' FormElements returns a new copy on every access, so each pass reads its row from
                ' a fresh copy of the same data.
                For i As Integer = 1 To FormElements.Rows.Count
                    With FormElements.Rows(i - 1)
                        ' A null weight is written as NULL, and a weight ending in % is written as
                        ' a quoted number without the sign. Any other weight is inserted as it
                        ' stands, so 25% becomes '25' and 25 stays 25.
                        If IsDBNull(.Item("Weight")) Then
                            txt = "NULL"
                        Else
                            txt = .Item("Weight")
                            If Microsoft.VisualBasic.Right(txt.Trim, 1) = "%" Then ' if integer or not, store with single quote
                                txt = "'" & txt.Substring(0, txt.Trim.Length - 1) & "'"
                            End If
                        End If


                        txt = "insert into [FormElements] (FormID, ElementID, ElementType, ElementAlias, ElementExplanatoryText, ElementWeight, Sequence) " & _
                            "values (" & iFormId & ", " & _
                            .Item("elementID") & ", '" & _
                            .Item("elementType") & "', '" & _
                            .Item("subName").ToString.Replace("'", "''") & "', " & _
                            "'" & .Item("elementExplanatoryText").ToString.Replace("'", "''") & "', " & _
                            txt & ", " & _
                            i & " ) "
                        cmd.CommandText = txt
                        cmd.ExecuteNonQuery()

                    End With
                Next i

                cmd.CommandText = "delete from [FormFields] where [FormID] = " & iFormId
                cmd.ExecuteNonQuery()
                With FormFields
                    ' Heading rows are written with their alias and position. The FieldName shown
                    ' in the designer is not stored, because GetForm looks it up again.
                    For i As Integer = 1 To .Rows.Count
                        With .Rows(i - 1)
                            txt = "insert into [FormFields] (FormID, FieldID, FieldAlias, Sequence) " & _
                                "values (" & iFormId & ", " & _
                                .Item("FieldID") & ", '" & _
                                .Item("subName").ToString.Replace("'", "''") & "', " & _
                                i & " ) "
                            cmd.CommandText = txt
                            cmd.ExecuteNonQuery()
                        End With

                    Next

                End With

                ' Category names are trimmed before insert, so leading or trailing spaces entered
                ' in the designer are not stored.
                cmd.CommandText = "delete from [FormGoalCategories] where [FormID] = " & iFormId
                cmd.ExecuteNonQuery()
                With FormGoalCategory
                    For i As Integer = 1 To .Rows.Count
                        With .Rows(i - 1)
                            txt = "insert into [FormGoalCategories] (FormID, GoalCategoryname) " & _
                                "values (" & iFormId & ", '" & _
                                .Item("GoalCategoryName").ToString.Trim.Replace("'", "''") & "' ) "
                            cmd.CommandText = txt
                            cmd.ExecuteNonQuery()
                        End With
                    Next
                End With

                cmd.CommandText = "delete from [FormSections] where [FormID] = " & iFormId
                cmd.ExecuteNonQuery()
                With FormSections
                    For i As Integer = 1 To .Rows.Count
                        With .Rows(i - 1)
                            ' Same weight handling as the competencies: NULL for null, the percent
                            ' sign removed and the value quoted, or the raw text.
                            If IsDBNull(.Item("SectionWeight")) Then
                                txt = "NULL"
                            Else
                                txt = .Item("SectionWeight")
                                If Microsoft.VisualBasic.Right(txt.Trim, 1) = "%" Then ' if integer or not, store with single quote
                                    txt = "'" & txt.Substring(0, txt.Trim.Length - 1) & "'"
                                End If
                            End If
                            txt = "insert into [FormSections] (FormID, SectionID, SectionAlias, SectionExplanatoryText, SectionWeight, Sequence) " & _
                                "values (" & iFormId & ", " & _
                                .Item("SectionID") & ", " & _
                                "'" & .Item("subName").ToString.Replace("'", "''") & "', " & _
                                "'" & .Item("SectionExplanatoryText").ToString.Trim.Replace("'", "''") & "', " & _
                                txt & ", " & _
                                i & " ) "
                            cmd.CommandText = txt
                            cmd.ExecuteNonQuery()
                        End With
                    Next
                End With

                ' sub section
                cmd.CommandText = "delete from [SubSectionAlias] where [FormID] = " & iFormId
                cmd.ExecuteNonQuery()

                ' Writes every alias row, including any blank seeded rows for a new form, with its
                ' SectionID and SubSectionID pair.
                With SubSectionAlias
                    For i As Integer = 1 To .Rows.Count
                        With .Rows(i - 1)

                            txt = "insert into [SubSectionAlias] (FormID, SectionID, SubSectionID, SubSectionAlias)  " & _
                                "values (" & iFormId & ", " & _
                                .Item("SectionID") & ", " & _
                                .Item("SubSectionID") & ", " & _
                                "'" & .Item("SubSectionAlias").ToString.Trim.Replace("'", "''") & "' " & _
                                 " ) "

                            cmd.CommandText = txt
                            cmd.ExecuteNonQuery()
                        End With

                    Next
                End With


                ' Ratings are written with their breakpoints as numbers and the text quoted. These
                ' are the rows the rating lookups read after the next GetForm.
                cmd.CommandText = "delete from [FormRatings] where [FormID] = " & iFormId
                cmd.ExecuteNonQuery()
                With FormRatings
                    For i As Integer = 1 To .Rows.Count
                        With .Rows(i - 1)
                            txt = "insert into [FormRatings] (FormID, RatingID, RatingNumeric, RatingText, BreakPointLower, BreakPointUpper)  " & _
                            "values (" & iFormId & ", " & _
                            .Item("RatingID") & ", " & _
                            .Item("RatingNumeric") & ", '" & _
                            .Item("RatingText").ToString.Replace("'", "''") & "', " & _
                            .Item("BreakpointLower") & ", " & _
                            .Item("BreakpointUpper") & " ) "
                            cmd.CommandText = txt
                            cmd.ExecuteNonQuery()
                        End With
                    Next
                End With

                ' _FormID switches to the new key only after an insert, so after Save As this
                ' object edits the copy, not the original.
                If isInsertForm Then
                    _FormID = iFormId
                End If


                tran.Commit()
            Catch ex As Exception
                ' Any failure after BeginTransaction undoes every delete and insert made so far in
                ' this save.
                tran.Rollback()
                _ErrMsg = ex.Message
                Return False
            End Try
            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans a copy of FormSections for a row with the given SectionID. It returns False when none
    ''' matches or when an error occurs.
    ''' </summary>
    Public Function isSectionExist(ByVal SectionID As Integer) As Boolean
        _ErrMsg = ""
        Try
            Dim ret As Boolean = False
            For Each r As DataRow In FormSections.Rows
                If r("sectionID") = SectionID Then
                    ret = True
                    Exit For
                End If
            Next
            Return ret
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True and puts the rating's text in oRatingText. IDX takes the iValue-th row of
    ''' FormRatings by position, and NUM takes the first row whose RatingNumeric equals iValue. VAL
    ''' takes the first matching row after sorting by RatingID, ascending when OneLowest is True and
    ''' descending otherwise. An unknown strType raises code 400.
    ''' </summary>
    Public Function GetRatingText(ByVal strType As String, _
                                  ByVal iValue As Double, _
                                  ByRef oRatingText As String) As Boolean
        _ErrMsg = ""
        Try
            strType = strType.Trim.ToUpper ' strType = NUM ==> return rating based on rating numeric
            ' IDX ==> return rating based on rating index
            ' VAL ==> return rating based on rating value

            oRatingText = ""
            Dim r() As DataRow
            Select Case strType
                Case "IDX"
                    If iValue < 1 Then
                        Err.Raise(401, , "ivalue must be greater than ZERO for strType='IDX'")
                    End If

                    ' iValue is a Double converted implicitly to an Integer row index. For
                    ' example, iValue 2 reads row index 1, the second rating by RatingID. An index
                    ' beyond the last row throws, and the method returns False.
                    oRatingText = FormRatings.Rows(iValue - 1).Item("RatingText")
                Case "NUM"
                    r = FormRatings.Select("RatingNumeric = " & iValue)
                    If r.Length > 0 Then
                        oRatingText = r(0).Item("RatingText")
                    Else
                        Err.Raise(402, , "Rating Numeric is not exist in Form Designer Rating." & vbCrLf & _
                                "Please check Form Designer.")
                    End If
                Case "VAL"
                    ' The sort order decides which match wins when several rows pass the filter,
                    ' so the result depends on OneLowest.
                    r = FormRatings.Select("(BreakPointLower >= " & iValue & ") or (" & iValue & " <= BreakPointUpper)", _
                          "RatingID" & IIf(OneLowest, " asc", " desc"))
                    If r.Length > 0 Then
                        oRatingText = r(0).Item("RatingText")
                    Else
                        Err.Raise(403, , "Fail searching range Rating. " & vbCrLf & _
                                "Please check Form Designer.")
                    End If
                Case Else
                    Err.Raise(400, , "Wrong Parameter strType")

            End Select

            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a RatingID to its RatingNumeric. A result of -1 means the ID was not found, and the
    ''' reason is in ErrMessage.
    ''' </summary>
    Public Function GetRatingNumeric(ByVal iRatingIndex As Integer) As Double
        _ErrMsg = ""
        Try
            Dim r() As DataRow = FormRatings.Select("RatingID = " & iRatingIndex)
            If r.Length < 1 Then
                Err.Raise(500, , "Rating Index not exist.")
            End If

            Return r(0).Item("RatingNumeric")
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Works like GetRatingNumeric but returns the lower breakpoint. SetLimitHighLow depends on it,
    ''' and its -1 result for a missing RatingID becomes the limit.
    ''' </summary>
    Public Function GetRatingLowLimit(ByVal iRatingIndex As Integer) As Double
        _ErrMsg = ""
        Try
            Dim r() As DataRow = FormRatings.Select("RatingID = " & iRatingIndex)
            If r.Length < 1 Then
                Err.Raise(500, , "Rating Index not exist.")
            End If

            Return r(0).Item("breakpointlower")
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Works like GetRatingText's NUM and VAL modes but returns the matching RatingID. It returns
    ''' -1 when nothing matches or strType is unknown.
    ''' </summary>
    Public Function GetRatingIndex(ByVal strType As String, ByVal iValue As Double) As Integer

        _ErrMsg = ""
        Dim ret As Integer = -1
        Try
            strType = strType.Trim.ToUpper ' strType = NUM ==> return rating based on rating numeric
            ' VAL ==> return rating based on rating value

            Dim r() As DataRow
            Select Case strType
                Case "NUM"
                    r = FormRatings.Select("RatingNumeric = " & iValue)
                    If r.Length > 0 Then
                        ret = r(0).Item("RatingID")
                    Else
                        Err.Raise(402, , "Rating Numeric is not exist in Form Designer Rating." & vbCrLf & _
                                "Please check Form Designer.")
                    End If
                Case "VAL"
                    r = FormRatings.Select("(BreakPointLower >= " & iValue & ") or (" & iValue & " <= BreakPointUpper)", _
                          "RatingID" & IIf(OneLowest, " asc", " desc"))
                    If r.Length > 0 Then
                        ret = r(0).Item("RatingID")
                    Else
                        Err.Raise(403, , "Fail searching range Rating. " & vbCrLf & _
                                "Please check Form Designer.")
                    End If
                Case Else
                    Err.Raise(400, , "Wrong Parameter strType")
            End Select
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return -1
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Deletes the loaded form (FormID) and its rows in all six child tables inside one
    ''' transaction. The Forms delete must remove exactly one row and each child delete but the goal
    ''' categories at least one, or the whole delete is rolled back. In-memory fields and tables are
    ''' left as they were.
    ''' </summary>
    Public Function DeleteForm() As Boolean
        _ErrMsg = ""

        Dim cmd As OleDbCommand
        Dim tran As OleDbTransaction = Nothing
        Try


            cmd = oDB.Connection.CreateCommand
            If oDB.Connection.State = ConnectionState.Closed Then
                oDB.Connection.Open()
            End If

            tran = oDB.Connection.BeginTransaction
            cmd.Transaction = tran

            cmd.CommandText = "delete from [forms] where formID = " & FormID
            If cmd.ExecuteNonQuery <> 1 Then
                Err.Raise(100, , "Fail to delete table [Forms]")
            End If

            cmd.CommandText = "delete from [formSections] where formID = " & FormID
            If cmd.ExecuteNonQuery < 1 Then
                Err.Raise(100, , "Fail to delete table [FormSections]")
            End If


            cmd.CommandText = "delete from [formElements] where formID = " & FormID
            If cmd.ExecuteNonQuery < 1 Then
                Err.Raise(100, , "Fail to delete table [FormElements]")
            End If

            cmd.CommandText = "delete from [formFields] where formID = " & FormID
            If cmd.ExecuteNonQuery < 1 Then
                Err.Raise(100, , "Fail to delete table [FormFields]")
            End If

            cmd.CommandText = "delete from [FormRatings] where formID = " & FormID
            If cmd.ExecuteNonQuery < 1 Then
                Err.Raise(100, , "Fail to delete table [FormRatings]")
            End If

            cmd.CommandText = "delete from [SubSectionAlias] where formID = " & FormID
            If cmd.ExecuteNonQuery < 1 Then
                Err.Raise(100, , "Fail to delete table [SubSectionAlias]")
            End If

            cmd.CommandText = "delete from [FormGoalCategories] where formID = " & FormID
            If cmd.ExecuteNonQuery < 0 Then ' a form may have no goal categories (the designer's button for them is hidden)
                Err.Raise(100, , "Fail to delete table [FormGoalCategories]")
            End If


            tran.Commit()
            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            If tran IsNot Nothing Then tran.Rollback()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds oTbl with one row per form: its ID, name, availability flag and the number of
    ''' employee rows whose reviewForm equals that FormID. Forms come from oDB and counts from
    ''' cnEmpDtl. cnEmpDtl must already be open, because this method never opens it.
    ''' </summary>
    Public Function GetFormAssignList(ByRef oTbl As DataTable, ByVal cnEmpDtl As OleDbConnection) As Boolean
        _ErrMsg = ""
        Try
            Dim tbl As New DataTable
            oTbl = New DataTable
            oTbl.Columns.Add(New DataColumn("FormID", System.Type.GetType("System.Int32")))
            oTbl.Columns.Add(New DataColumn("FormName", System.Type.GetType("System.String")))
            oTbl.Columns.Add(New DataColumn("TotEmp", System.Type.GetType("System.Int32")))
            oTbl.Columns.Add(New DataColumn("isAvailableForReview", System.Type.GetType("System.Boolean")))


            ' Reads every form whatever its availability, so the list also covers forms hidden
            ' from ListForm's filtered view.
            tbl = oDB.GetDataTable("select formid, formname, isAvailableForReview from [forms]")
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(300, , oDB.ErrMessage)
            End If

            Dim cmd As OleDbCommand = cnEmpDtl.CreateCommand()
            Dim totAssigned As Integer = 0
            Dim r, r2 As DataRow
            For Each r In tbl.Rows
                r2 = oTbl.NewRow
                r2("formID") = r("formID")
                r2("formName") = r("formname")
                r2("isAvailableForReview") = r("isAvailableForReview")
                cmd.CommandText = "select count(*) from employee where reviewForm=" & r("formID")
                ' One count query runs per form on the caller's connection, and a form with no
                ' assigned employees gets 0.
                totAssigned = cmd.ExecuteScalar
                r2("totemp") = totAssigned
                oTbl.Rows.Add(r2)
            Next


            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the availability flag of any form by ID without loading it, and the in-memory design is
    ''' not touched. ListForm with isAvailable True then includes or excludes that form.
    ''' </summary>
    Public Function UpdateAvailability(ByVal FormID As Int64, ByVal isAvailable As Boolean) As Boolean
        _ErrMsg = ""
        Try
            Dim cmdTxt As String = "update [Forms] set isAvailableForReview = " & isAvailable & " where [FormID] = " & FormID
            oDB.ExecuteNonQuery(cmdTxt)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(300, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads one form's name by ID into the ByRef argument without loading the form or changing the
    ''' designer's state.
    ''' </summary>
    Public Function GetFormName(ByVal FormID As Int64, ByRef FormName As String) As Boolean
        _ErrMsg = ""
        Try
            FormName = ""

            FormName = oDB.ExecuteScalar("select [FormName] from [Forms] where formID = " & FormID)
            If oDB.ErrMessage.Trim <> "" Then
                Err.Raise(400, , oDB.ErrMessage)
            End If

            Return True
        Catch ex As Exception
            _ErrMsg = ex.Message
            Return False
        End Try
    End Function
End Class
