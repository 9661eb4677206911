Public Class FrmPreviewDocReview
    Public ReviewID As Long
    Public Seq As Byte
    Public sMode As String = "VIEW"


    Private Sub FrmPreviewDocReview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim strSql As String = "Update ReviewInfo set ReviewInUseByUserID = ''  where ReviewID = " & Me.ReviewID & " and seq = " & Me.Seq & " and ReviewInUseByUserID = '" & GlobalVariable.oUser.UserID.Replace("'", "''") & "'"
        GlobalVariable.oDoc.DataBase.ExecuteNonQuery(strSql)
    End Sub
   
    Private Sub FrmPreviewDocReview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Tern1.Data = ""
        UpdateToolStripButton.Visible = True
        FinalDocButton.Visible = True
        SaveToolStripMenuItem.Visible = True
        FinalDocumentToolStripMenuItem.Visible = True

        Tern1.HorzScrollBar = True
        Tern1.VertScrollBar = True
        Tern1.TerCommand(744)
        Tern1.TerSetWinBorder(3, False)
        Tern1.ShowRuler = True

        Tern1.Dock = System.Windows.Forms.DockStyle.Fill
        Tern1.TerSetFlags2(True, 65536)

        Dim objDataTable As New DataTable
        objDataTable = GlobalVariable.oDoc.DataBase.GetDataTable("select * from reviewInfo where reviewID = " & Me.ReviewID & " and seq = " & Me.Seq)
        Me.Tern1.BackColor = Color.White
        If GlobalVariable.oDoc.DataBase.ErrMessage.Trim = "" Then
            With objDataTable.Rows(0)
                If .Item("ReviewInUseByUserID") <> "" Then
                    If Me.sMode <> "VIEW" Then
                        MsgBox("Can not edit document. Document is used by user " & .Item("ReviewInUseByUserID"), GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
                        Me.Close()
                        Exit Sub
                    End If
                End If
                Dim strRtf As String = .Item("ReviewDocument")

                If strRtf.Trim = "" Then
                    Tern1.InsertTerText("BLANK DOCUMENT ...!", True)
                Else
                    Tern1.InsertRTFBuf(strRtf, 0, 0, True)
                    Tern1.TerPosPage(0)
                End If

                If .Item("IsFinal") AndAlso Me.sMode = "VIEW" Then
                    FinalDocButton.Enabled = False
                    UpdateToolStripButton.Enabled = False
                    Tern1.ReadOnlyMode = True
                    Tern1.BackColor = Color.LightGray
                    FinalDocumentToolStripMenuItem.Enabled = False
                    SaveToolStripMenuItem.Enabled = False
                    EditToolStripMenuItem.Enabled = False
                    EditButton.Enabled = False
                    Me.Text = "Final Document - " & .Item("employeeName").ToString.Trim & " (" & Format(.Item("ReviewPeriodStartDate"), GlobalVariable.gstrFormatDate) & " - " & Format(.Item("ReviewPeriodEndDate"), GlobalVariable.gstrFormatDate) & ")"
                    If GlobalVariable.oUser.isAdmin Then
                        UnlockDocButton.Visible = True
                    End If
                    Me.Timer1.Enabled = True
                ElseIf Me.sMode = "VIEW" Then
                    Tern1.ReadOnlyMode = True
                    Tern1.BackColor = Color.FromArgb(255, 224, 192)
                    Me.Text = .Item("employeeName").ToString.Trim & " - Review (" & Format(.Item("ReviewPeriodStartDate"), GlobalVariable.gstrFormatDate) & " - " & Format(.Item("ReviewPeriodEndDate"), GlobalVariable.gstrFormatDate) & ")"
                    UpdateToolStripButton.Visible = False
                    FinalDocButton.Visible = False
                    SaveToolStripMenuItem.Visible = False
                    FinalDocumentToolStripMenuItem.Visible = False
                    If .Item("ReviewerID") <> GlobalVariable.oUser.empTreeID Then
                        EditToolStripMenuItem.Enabled = False
                        EditButton.Enabled = False
                    End If
                Else
                    EditToolStripMenuItem.Visible = False
                    EditButton.Visible = False

                    GlobalVariable.oDoc.DataBase.ExecuteNonQuery("update reviewInfo set ReviewInUseByUserID='" & GlobalVariable.oUser.UserID.Replace("'", "''") & "' where reviewID = " & Me.ReviewID & " and seq = " & Me.Seq)

                    With Tern1
                        .ReadOnlyMode = False
                        Dim Mask As Integer = .TerSetFlags4(True, 8192)
                        .TerRecreateToolbar(True)
                        .ShowToolBar = True
                    End With

                    Me.Text = "Edit Appraisal Document for " & .Item("employeeName").ToString.Trim & " - Review (" & Format(.Item("ReviewPeriodStartDate"), GlobalVariable.gstrFormatDate) & " - " & Format(.Item("ReviewPeriodEndDate"), GlobalVariable.gstrFormatDate) & ")"
                    If GlobalVariable.oUser.empTreeID <> objDataTable.Rows(0).Item("ReviewerID") Then
                        UpdateToolStripButton.Enabled = False
                        FinalDocButton.Enabled = False
                        SaveToolStripButton.Enabled = False
                        PrintToolStripButton.Enabled = False
                        SaveToolStripMenuItem.Enabled = False
                        FinalDocumentToolStripMenuItem.Enabled = False
                        ExportAsToolStripMenuItem.Enabled = False
                        PrintToolStripMenuItem.Enabled = False
                    End If
                End If
            End With

        Else
            MsgBox("Fail to load document." & vbCrLf & GlobalVariable.oDoc.DataBase.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Me.Close()
        End If
    End Sub
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        If GlobalVariable.ActivationInst.MyProdInfo.IsDemoVersion Then
            Dim fDemo As New frmEvalMsgBox()
            fDemo.ShowDialog()
            fDemo = Nothing
            Exit Sub
        End If
        Try
            Tern1.TerSetFlags5(True, 2097152)
            Dim objPrintPreviewDlg As PrintPreviewDialog = Tern1.TerPrintPreviewDlg()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        If GlobalVariable.ActivationInst.MyProdInfo.IsDemoVersion Then
            Dim fDemo As New frmEvalMsgBox()
            fDemo.ShowDialog()
            fDemo = Nothing
            Exit Sub
        End If
        Dim objSaveFileDialog As New SaveFileDialog
        With objSaveFileDialog
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "RTF Files (*.RTF)|*.RTF|All Files (*.*)|*.*"
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "RTF"
            .FilterIndex = 0
            .Title = "Export Performance Review"
            If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Dim strFN As String = .FileName
                If Not Tern1.SaveTerFile(strFN) Then
                    MsgBox("Fail export.", MsgBoxStyle.Critical, GlobalVariable.MsgBoxTitle)
                Else
                    MsgBox("Saved as " & strFN, MsgBoxStyle.Information, GlobalVariable.MsgBoxTitle)
                End If
            End If
        End With
    End Sub

    Private Sub UpdateToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripButton.Click
        Dim strRtf As String = Tern1.Data
        Dim strSql As String
        strSql = "Update ReviewInfo set ReviewDocument='" & strRtf.Replace("'", "''") & "',  ReviewInUseByUserID = ''  where ReviewID = " & Me.ReviewID & " and seq = " & Me.Seq
        
        GlobalVariable.oDoc.DataBase.ExecuteNonQuery(strSql)
        If GlobalVariable.oDoc.DataBase.ErrMessage.Trim <> "" Then
            MsgBox("Fail to update document." & vbCrLf & GlobalVariable.oDoc.DataBase.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If

        Me.Close()
    End Sub
    Private Sub FinalDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinalDocButton.Click
        If MsgBox(GlobalVariable.MsgMarkAsFinalDocument, GlobalVariable.pMsgYesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.No Then
            Exit Sub
        End If
        
        Dim strRtf As String = Tern1.Data
        Dim strSql As String
        strSql = "Update ReviewInfo set ReviewDocument='" & strRtf.Replace("'", "''") & "', isFinal=TRUE, Completed=TRUE, status=2, CompletedDate = #" & Format(Today, "yyyy-MM-dd") & "#  where ReviewID = " & Me.ReviewID & " and seq = " & Me.Seq
        GlobalVariable.oDoc.DataBase.ExecuteNonQuery(strSql)
        If GlobalVariable.oDoc.DataBase.ErrMessage.Trim <> "" Then
            MsgBox("Fail to update document." & vbCrLf & GlobalVariable.oDoc.DataBase.ErrMessage, GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
            Exit Sub
        End If
        GlobalVariable.oDoc.ReleaseLockReviewDocument(Me.ReviewID, Me.Seq)

        GlobalVariable.oDoc.GetReviewDoc(Me.ReviewID, Me.Seq, GlobalVariable.oUser.UserID)

        Me.Close()

    End Sub
   

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        UpdateToolStripButton_Click(Nothing, Nothing)
    End Sub

    Private Sub FinalDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinalDocumentToolStripMenuItem.Click
        FinalDoc_Click(Nothing, Nothing)
    End Sub

    Private Sub ExportAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsToolStripMenuItem.Click
        SaveToolStripButton_Click(Nothing, Nothing)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        PrintToolStripButton_Click(Nothing, Nothing)
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        EditButton_Click(Nothing, Nothing)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        Me.sMode = "EDIT"
        FrmPreviewDocReview_Load(Nothing, Nothing)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        MsgBox("This document cannot be edited because it has already been saved as Final Document.", GlobalVariable.pMsgInfo, GlobalVariable.MsgBoxTitle)
    End Sub

    Private Sub UnlockDocButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockDocButton.Click
        If MsgBox(GlobalVariable.MsgOpenFinalDocument, GlobalVariable.pMsgYesNo, GlobalVariable.MsgBoxTitle) = MsgBoxResult.No Then
            Exit Sub
        End If

        GlobalVariable.oDoc.ReOpenFinalDocument()
        GlobalVariable.oDoc.ReleaseLockReviewDocument(Me.ReviewID, Me.Seq)

        Me.sMode = "EDIT"
        UnlockDocButton.Visible = False
        UpdateToolStripButton.Enabled = True
        FinalDocButton.Enabled = True

        FrmPreviewDocReview_Load(Nothing, Nothing)
    End Sub
End Class
