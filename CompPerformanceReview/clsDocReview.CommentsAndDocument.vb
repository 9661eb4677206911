Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class clsDocReview
    'DISPLAY REVIEWER'S COMMENT
    Public Function DisplayReviewerComment(ByVal strComment As String) As Boolean
        _Errmsg = ""
        Try
            Dim idxLocation As Integer
            Dim inputIndex As Integer = -1
            Dim InputFieldName As String
            Dim PeerFieldName As String
            Dim strSectionName As String
            ' Held at 0 and passed both as the search mode of TerLocateField and as the second
            ' cursor coordinate, so only idxLocation moves the insertion point.
            Const idX As Integer = 0
            Dim iFlex As Integer
            Dim iHeight As Integer

            Dim iFormat As Integer
            Dim iAlign As Integer

            Dim strText As String
            Dim sPreFormat As String

            'find section revision
            strSectionName = "SECTION_10"
            ' Err.Raise throws into the Catch below, so a document without SECTION_10 returns
            ' False with this message and is left unchanged.
            If SectionIsExist("SECTION_10") = False Then
                Err.Raise(700, , "Section Reviewer Comment is not exist in this Document")
            End If
            idxLocation = 0
            ' The cursor position right after the section field becomes the base for counting the
            ' insertion point.
            res = _Tern.TerLocateField(idX, strSectionName, True, True)
            res = _Tern.GetTerCursorPos(idxLocation, idX)
            'IF SECTION HAVE REMARK, POSITION BEFORE REMARK
            If SectionIsExist(strSectionName & "_REMARK") Then
                'remark exist
                res = _Tern.TerLocateField(idX, strSectionName & "_REMARK", True, True)
                ' When a remark follows the heading, the cursor jumps to the remark field and then
                ' on to its END_SECTION_REMARK tag, so the comment goes beyond the remark. For
                ' example, a tag at 120 leaves idxLocation at 121 here and 122 after the next
                ' step.
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                idxLocation += 1
            End If
            'INSERT REVIEWER COMMENT SECTION CONTENT HERE
            idxLocation += 1
            ' One step past the heading, or past the remark tag, is where the existing field is
            ' searched for or a new one is placed.
            res = _Tern.SetTerCursorPos(idxLocation, idX, True)
            'FORMAT FIELD NAME LIKE STANDARD
            InputFieldName = "RevComment" & "_CONTENT"
            PeerFieldName = "RevComment"
            'LOOK UP INPUT FIELD
            If inputFieldIsExist(InputFieldName, inputIndex) Then
                'INPUT FIELD IS EXIST(AN ADDITIONAL ITEM IS INSERTED, SO WE MUST GET PREVIOUS CONTENT)
                _Tern.TerLocateInputField(idX, True)
                'GET PREVIOUS CONTENT
                'get input field info into variable
                strText = ""
                iFormat = 0
                iAlign = 0
                sPreFormat = ""
                iFlex = 0
                iHeight = 0
                ' Reads the field's current layout only to carry sPreFormat, iFlex and iHeight
                ' into the set call. The old text is replaced outright by strComment, unlike
                ' AppendNewCoachingIdea, which concatenates.
                res = _Tern.TerGetTextFieldInfo(inputIndex, strText, iFormat, iAlign, sPreFormat, iFlex, iHeight)
                strText = strComment
                res = _Tern.TerSetTextFieldInfo(inputIndex, strText, 0, -1, sPreFormat, iFlex, iHeight)
            Else
                'GET START CURSOR POSITION OF SECTION (include section name, revision tag)
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                'INSERT REVIEWER COMMENT 
                idxLocation += 1
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                ' A line break goes in first and the cursor steps down onto it, so the input field
                ' starts on its own line.
                res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
                idxLocation += 1
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                ' A blank or whitespace-only comment is stored as a single space, so the field is
                ' never inserted with no text. A Nothing comment makes Trim throw here, which the
                ' Catch turns into a False result.
                If strComment.Trim = "" Then
                    strComment = " "
                End If
                ' The size argument is the section point size times 20, so a 10-point section font
                ' passes 200.
                inputIndex = _Tern.TerInsertTextInputField(InputFieldName, strComment, 0, False, SectionFontName, (SectionFontSize * 20), 0, Color.Black, True, True)
                'SET NEW CURSOR POSITION, LOCATE TO OF FRONT THE INPUT FIELD
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                ' Re-reads the cursor after the field and steps one further before adding a
                ' closing line break, leaving the field bounded by breaks on both sides.
                idxLocation += 1
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
            End If
            ' Repaints the editor so the new or replaced comment shows at once.
            _Tern.Refresh()
            DisplayReviewerComment = True
        Catch ex As Exception
            _Errmsg = ex.Message
            DisplayReviewerComment = False
        End Try
    End Function
    'DISPLAY EMPLOYEE'S COMMENT
    Public Function DisplayEmployeeComment(ByVal strComment As String) As Boolean
        _Errmsg = ""
        Try
            Dim idxLocation As Integer
            Dim inputIndex As Integer = -1
            Dim InputFieldName As String
            Dim PeerFieldName As String
            Dim strSectionName As String
            Const idX As Integer = 0
            Dim iFlex As Integer
            Dim iHeight As Integer

            Dim iFormat As Integer
            Dim iAlign As Integer

            Dim strText As String
            Dim sPreFormat As String

            'find section revision
            strSectionName = "SECTION_6"
            ' Same flow as DisplayReviewerComment, but anchored on SECTION_6 and its
            ' EmpComment_CONTENT field.
            If SectionIsExist("SECTION_6") = False Then
                Err.Raise(700, , "Section Employee Comment is not exist in this Document")
            End If
            idxLocation = 0
            res = _Tern.TerLocateField(idX, strSectionName, True, True)
            res = _Tern.GetTerCursorPos(idxLocation, idX)
            'IF SECTION HAVE REMARK, POSITION BEFORE REMARK
            If SectionIsExist(strSectionName & "_REMARK") Then
                'remark exist
                res = _Tern.TerLocateField(idX, strSectionName & "_REMARK", True, True)
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                idxLocation += 1
            End If
            'INSERT EMPLOYEE'S COMMENT SECTION CONTENT HERE
            idxLocation += 1
            res = _Tern.SetTerCursorPos(idxLocation, idX, True)
            'FORMAT FIELD NAME LIKE STANDARD
            InputFieldName = "EmpComment" & "_CONTENT"
            PeerFieldName = "EmpComment"
            'LOOK UP INPUT FIELD
            If inputFieldIsExist(InputFieldName, inputIndex) Then
                'INPUT FIELD IS EXIST(AN ADDITIONAL ITEM IS INSERTED, SO WE MUST GET PREVIOUS CONTENT)
                _Tern.TerLocateInputField(idX, True)
                'GET PREVIOUS CONTENT
                'get input field info into variable
                strText = ""
                iFormat = 0
                iAlign = 0
                sPreFormat = ""
                iFlex = 0
                iHeight = 0
                res = _Tern.TerGetTextFieldInfo(inputIndex, strText, iFormat, iAlign, sPreFormat, iFlex, iHeight)
                strText = strComment
                ' Passes strComment itself. The value copied into strText just above is not what
                ' gets written.
                res = _Tern.TerSetTextFieldInfo(inputIndex, strComment, 0, -1, sPreFormat, iFlex, iHeight)
            Else
                'GET START CURSOR POSITION OF SECTION (include section name, revision tag)
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                'INSERT EMPLOYEE'S COMMENT 
                idxLocation += 1
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
                idxLocation += 1
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                If strComment.Trim = "" Then
                    ' A blank employee comment becomes two spaces, where the reviewer comment uses
                    ' one.
                    strComment = "  "
                End If
                inputIndex = _Tern.TerInsertTextInputField(InputFieldName, strComment, 0, False, SectionFontName, (SectionFontSize * 20), 0, Color.Black, True, True)
                'SET NEW CURSOR POSITION, LOCATE TO OF FRONT THE INPUT FIELD
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                idxLocation += 1
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
            End If
            _Tern.Refresh()
            DisplayEmployeeComment = True
        Catch ex As Exception
            _Errmsg = ex.Message
            DisplayEmployeeComment = False
        End Try
    End Function
    'APPEND A NEW COACHING IDEAS
    Public Function AppendNewCoachingIdea(ByVal iComptID As Integer, ByVal SCompetency As String, ByVal strIdea As String) As Boolean
        _Errmsg = ""
        Try
            Dim idxLocation As Integer
            Dim inputIndex As Integer = -1
            Dim InputFieldName As String
            Dim PeerFieldName As String
            Dim strSectionName As String
            Const idX As Integer = 0

            Dim ifound As Boolean

            Dim iFormat As Integer
            Dim iAlign As Integer

            Dim strText As String
            Dim sPreFormat As String

            Dim iFlex As Integer
            Dim iHeight As Integer



            'find section revision
            strSectionName = ""
            idxLocation = 0
            ' Raises only when both sections are missing. When both exist, SECTION_2 is chosen
            ' below.
            If SectionIsExist("SECTION_2") = False And SectionIsExist("SECTION_22") = False Then
                Err.Raise(700, , "Section Development Plans and Performance Competencies is not exist in this document.")
            End If
            If SectionIsExist("SECTION_2") = True Then
                strSectionName = "SECTION_2"
            Else
                strSectionName = "SECTION_22"
            End If
            res = _Tern.TerLocateField(idX, strSectionName, True, True)
            res = _Tern.GetTerCursorPos(idxLocation, idX)
            'IF SECTION HAVE REMARK, POSITION BEFORE REMARK
            If SectionIsExist(strSectionName & "_REMARK") Then
                'remark exist
                res = _Tern.TerLocateField(idX, strSectionName & "_REMARK", True, True)
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                res = _Tern.TerPosTag(-1, "END_SECTION_REMARK", 1, True)
                res = _Tern.GetTerCursorPos(idxLocation, idX)
                idxLocation += 1
            End If
            'INSERT NEW COMPETENCY ROW
            idxLocation += 1
            res = _Tern.SetTerCursorPos(idxLocation, idX, True)
            'FORMAT FIELD NAME LIKE STANDARD
            InputFieldName = "DEVPLAN_" & iComptID & "_CONTENT"
            PeerFieldName = "DEVPLAN_" & iComptID
            'LOOK UP INPUT FIELD
            ifound = _Tern.TerLocateField(2, "DEVPLAN_" & iComptID, True, True)
            If ifound Then
                If inputFieldIsExist(InputFieldName, inputIndex) Then
                    'INPUT FIELD IS EXIST(AN ADDITIONAL ITEM IS INSERTED, SO WE MUST GET PREVIOUS CONTENT)
                    _Tern.TerLocateInputField(idX, True)
                    'GET PREVIOUS CONTENT
                    'get input field info into variable
                    strText = ""
                    iFormat = 0
                    iAlign = 0
                    sPreFormat = ""
                    iFlex = 0
                    iHeight = 0
                    res = _Tern.TerGetTextFieldInfo(inputIndex, strText, iFormat, iAlign, sPreFormat, iFlex, iHeight)
                    'CONCATENATION NEW COMMENT
                    strText = strText & vbCrLf & vbCrLf & strIdea
                    res = _Tern.TerSetTextFieldInfo(inputIndex, strText, 0, -1, sPreFormat, iFlex, iHeight)
                Else
                    'GET START CURSOR POSITION OF SECTION (include section name, revision tag)
                    res = _Tern.GetTerCursorPos(idxLocation, idX)
                    'LOCATE TO NEW COMPETENCY ROW
                    idxLocation += 1
                    res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                    ' Three line breaks open room under the heading, and the cursor then steps
                    ' onto the second of them before the field goes in.
                    res = _Tern.TerInsertText(vbCrLf & vbCrLf & vbCrLf, -1, -1, True)
                    idxLocation += 1
                    res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                    inputIndex = _Tern.TerInsertTextInputField(InputFieldName, strIdea, 0, False, SectionFontName, (SectionFontSize * 20), 0, Color.Black, True, True)
                    'SET NEW CURSOR POSITION, LOCATE TO OF FRONT THE INPUT FIELD
                    res = _Tern.GetTerCursorPos(idxLocation, idX)
                    idxLocation += 1
                    res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                    res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
                End If
            Else
                ' With no heading yet, the cursor returns to the insertion point worked out above,
                ' after the section heading and any remark.
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                res = _Tern.TerInsertText(vbCrLf, -1, -1, True)
                idxLocation += 1
                ' Character style 2 is switched on only around the heading field and switched off
                ' before the following text.
                res = _Tern.SetTerCharStyle(2, True, True)
                ' Heading text comes from the competency name, so " leadership " shows as
                ' "LEADERSHIP - DEVELOPMENT PLAN".
                res = _Tern.TerInsertField("DEVPLAN_" & iComptID, SCompetency.Trim.ToUpper & " - DEVELOPMENT PLAN", True)
                res = _Tern.SetTerCharStyle(2, False, True)
                res = _Tern.TerInsertText(vbCrLf & vbCrLf & vbCrLf, -1, -1, True)
                idxLocation += 1
                res = _Tern.SetTerCursorPos(idxLocation, idX, True)
                ' Unlike the comment methods, an empty strIdea is inserted as given, not replaced
                ' by spaces.
                inputIndex = _Tern.TerInsertTextInputField(InputFieldName, strIdea, 0, False, SectionFontName, (SectionFontSize * 20), 0, Color.Black, True, True)
            End If
            ' No Refresh is called here, unlike the two Display methods.
            AppendNewCoachingIdea = True
        Catch ex As Exception
            _Errmsg = ex.Message
            AppendNewCoachingIdea = False
        End Try
    End Function
    'RE-OPEN REVIEW DOCUMENT (For only final Document can use this method)
    Public Function ReOpenFinalDocument() As Boolean
        ' Starts as False, so only a completed update returns True.
        ReOpenFinalDocument = False
        Try
            _Errmsg = ""
            ' Reverses the final branch of SaveDocument: it clears the in-use user and sets
            ' isFinal and Completed to FALSE and status to 1, for the row matching this object's
            ' ReviewID and Seq. CompletedDate is left as stored.
            Dim strSQL As String = "Update ReviewInfo set " & _
                " ReviewInUseByUserID = '', " & _
                " isFinal=FALSE, Completed=FALSE, status=1 " & _
            " where ReviewID = " & Me.ReviewID & " and seq = " & Me.Seq

            ' A False from ExecuteNonQuery becomes error 402 carrying the database's message,
            ' which the Catch copies into _Errmsg.
            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(402, , oDB.ErrMessage)
            End If
            ReOpenFinalDocument = True
        Catch ex As Exception
            ReOpenFinalDocument = False
            _Errmsg = ex.Message
        End Try
    End Function
    'SAVE REVIEW
    Public Function SaveDocument(ByVal isFinal As Boolean, ByVal contentDoc As String) As Boolean
        Dim strSQL As String
        Dim strDoc As String = contentDoc
        Try
            _Errmsg = ""
            ' A draft writes the document and clears the in-use user, while isFinal, Completed,
            ' status and CompletedDate keep whatever values the row already holds.
            If Not isFinal Then
                strSQL = "Update ReviewInfo set " & _
                                "ReviewDocument='" & strDoc.Replace("'", "''") & "', " & _
                                " ReviewInUseByUserID = '' " & _
                                " where ReviewID = " & Me.ReviewID & " and seq = " & Me.Seq
            Else
                strSQL = "Update ReviewInfo set " & _
                    "ReviewDocument='" & strDoc.Replace("'", "''") & "', " & _
                    " ReviewInUseByUserID = '', " & _
                    " isFinal=TRUE, Completed=TRUE, status=2, " & _
                    " CompletedDate = " & "#" & VB6.Format(Today(), "yyyy-MM-dd") & "#" & _
                    "  where ReviewID = " & Me.ReviewID & " and seq = " & Me.Seq
            End If
            ' Failure is reported the same way as in ReOpenFinalDocument: error 402 with the
            ' database message, caught and returned as False.
            If Not oDB.ExecuteNonQuery(strSQL) Then
                Err.Raise(402, , oDB.ErrMessage)
            End If
            SaveDocument = True
        Catch ex As Exception
            _Errmsg = ex.Message
            SaveDocument = False
        End Try
    End Function
End Class
