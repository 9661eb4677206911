''' <summary>
''' Builds the document once, on the first activation after FormID is set, and then drives paging,
''' zoom, printing and export through Tern1. It works with the shared oForm, oDoc and oConfig
''' objects but never creates them.
''' </summary>
Public Class FrmDocReviewBlank
    ''' <summary>
    ''' Stays -1 until the caller sets it. Activation does nothing while the value is below 1, so it
    ''' must be assigned before the form is shown.
    ''' </summary>
    Public FormID As Long = -1

    Private Sub btnZoomOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomOpt.Click
        ContextMenuZoom.Show(btnZoom, New Point(0, btnZoom.Height))
    End Sub


    Private isFirstActivated As Boolean = True
    ' Shown as well: Mono raises no Activated for a dialog when no window manager gives it the focus.
    Private Sub FrmDocReviewBlank_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
        ' Activated fires each time the window regains focus, and this flag limits the build to
        ' one run. The flag is cleared only after the FormID check passes, so a later activation
        ' with a valid ID still builds. A failed GetForm is not retried.
        If isFirstActivated = False Then Exit Sub

        If FormID < 1 Then Exit Sub
        isFirstActivated = False

        'set Tern to single page mode
        Tern1.HorzScrollBar = True
        Tern1.VertScrollBar = True
        Tern1.TerCommand(744)
        Tern1.TerSetWinBorder(3, False)
        Tern1.ShowRuler = True

        'check form record in DB first
        If oForm.GetForm(CInt(FormID)) = False Then
            MsgBox("Fail get Document Review Designer " & FormID & vbNewLine & oForm.ErrMessage, vbCritical, MsgBoxTitle)
            Exit Sub
        End If

        Me.Text += " - " & oForm.FormName
        'wait dialog to monitor progress
        AddHandler oDoc.BlankDoc_DispSectionProgress, AddressOf DispProgress1
        AddHandler oDoc.BlankDoc_DispSection, AddressOf DispProgress2
        oDoc.NewDocReview(Tern1, oForm)
        ' The build runs on the UI thread, so the non-modal progress window updates only through
        ' the Refresh and DoEvents calls in the progress handlers.
        frmMsg.Show()
        oDoc.GenerateBlankForm(oConfig.CompanyName, oConfig)
        frmMsg.Dispose() : frmMsg = Nothing
        RemoveHandler oDoc.BlankDoc_DispSectionProgress, AddressOf DispProgress1
        RemoveHandler oDoc.BlankDoc_DispSection, AddressOf DispProgress2

        ' Fills sTernField after the build. The navigation handlers read TotalPages from this same
        ' structure.
        Tern1.GetTerFields(sTernField)
        lblPage.Text = "1/" & sTernField.TotalPages
        btnFirstPage_Click(sender, e)
        btnFirstPage.Enabled = False
        btnPrevPage.Enabled = False
        Tern1.ReadOnlyMode = True
        Tern1.PageMode = True
        iCurPage = 0 : ' page no = 1
    End Sub

    Private frmMsg As New FrmMsgBlankForm
    ''' <summary>
    ''' Sets Maximum from limit before passing ival, so the bar's range is updated on every call
    ''' before the value is applied.
    ''' </summary>
    Private Sub DispProgress1(ByVal istr As String, ByVal ival As Integer, ByVal limit As Integer)
        frmMsg.lblMsg.Text = istr
        frmMsg.ProgBar.Visible = True
        frmMsg.ProgBar.Maximum = limit
        frmMsg.PBar(ival)

        frmMsg.Refresh()
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Shows a text-only step with the bar hidden.
    ''' </summary>
    Private Sub DispProgress2(ByVal istr As String)
        frmMsg.lblMsg.Text = istr
        frmMsg.ProgBar.Visible = False

        frmMsg.Refresh()
        My.Application.DoEvents()
    End Sub

    Private sTernField As New SubSystems.TE.tc.StrTerField
    ''' <summary>
    ''' A zero-based page index, matching the CurPage value reported by Tern.
    ''' </summary>
    Private iCurPage As Integer = 0

    Private Sub btnPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevPage.Click
        MovePage(-1)
    End Sub

    Private Sub btnNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextPage.Click
        MovePage(1)
    End Sub

    ''' <summary>
    ''' Requests page iCurPage+iNext, then reads back CurPage instead of trusting the request, so
    ''' the index and label follow wherever Tern actually lands. The label adds 1 to the zero-based
    ''' page; for example, CurPage 2 of 5 pages shows "3/5".
    ''' </summary>
    Private Sub MovePage(ByVal iNext As Integer)
        Tern1.GetTerFields(sTernField)
        Tern1.TerSetPagePos(iCurPage + iNext, 10)
        Tern1.GetTerFields(sTernField)
        iCurPage = sTernField.CurPage
        lblPage.Text = (sTernField.CurPage + 1) & "/" & sTernField.TotalPages

        btnPrevPage.Enabled = True
        btnFirstPage.Enabled = True
        btnNextPage.Enabled = True
        btnLastPage.Enabled = True

        ' All four buttons were just enabled, and each edge then disables its own pair. With a
        ' one-page document CurPage 0 equals TotalPages-1, so both checks apply.
        If sTernField.CurPage = (sTernField.TotalPages - 1) Then
            btnNextPage.Enabled = False
            btnLastPage.Enabled = False
        End If
        If sTernField.CurPage = 0 Then
            btnPrevPage.Enabled = False
            btnFirstPage.Enabled = False
        End If
    End Sub

    Private Sub btnFirstPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirstPage.Click
        Tern1.TerPosPage(0)
        btnNextPage.Enabled = True
        btnLastPage.Enabled = True
        btnPrevPage.Enabled = False
        btnFirstPage.Enabled = False
        lblPage.Text = "1/" & sTernField.TotalPages
        iCurPage = 0
    End Sub

    ''' <summary>
    ''' Sets the label and index from TotalPages without reading the position back; for example, 5
    ''' pages gives "5/5" and iCurPage 4.
    ''' </summary>
    Private Sub btnLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPage.Click
        Tern1.TerPosPage(sTernField.TotalPages - 1)
        btnPrevPage.Enabled = True
        btnFirstPage.Enabled = True
        btnNextPage.Enabled = False
        btnLastPage.Enabled = False
        lblPage.Text = sTernField.TotalPages & "/" & sTernField.TotalPages

        iCurPage = sTernField.TotalPages - 1
    End Sub

    Private Sub SetZoom(ByVal iVal As Integer)
        ' Resets the preview before the zoom percentage is applied.
        Tern1.TerSetPreview(1, 100, False)
        Tern1.TerSetZoom(iVal)
    End Sub

    Private Sub P1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1ToolStripMenuItem.Click
        SetZoom(150)
    End Sub

    Private Sub P2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P2ToolStripMenuItem.Click
        SetZoom(100)
    End Sub

    Private Sub P3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P3ToolStripMenuItem.Click
        SetZoom(75)
    End Sub

    Private Sub P4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P4ToolStripMenuItem.Click
        SetZoom(50)
    End Sub

    Private Sub P5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P5ToolStripMenuItem.Click
        SetZoom(25)
    End Sub

    Private Sub btnZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoom.Click
        ' Toggles between 150% and 100%. Tag starts as the string "0" from the designer and is
        ' compared loosely with 0. The menu items never update Tag, so the next toggle depends
        ' only on the last press of this button.
        If btnZoom.Tag = 0 Then
            SetZoom(150)
            btnZoom.Tag = 1
        Else
            SetZoom(100)
            btnZoom.Tag = 0
        End If
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim savedialog As New SaveFileDialog
        With savedialog
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "RTF Files (*.RTF)|*.RTF|All Files (*.*)|*.*"
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "RTF"
            .FilterIndex = 0
            .Title = "Export Blank Document - " & oForm.FormName

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim fileName As String = .FileName
                ' On failure it reports the error and stops. On success it shows the chosen path.
                If Tern1.SaveTerFile(fileName) = False Then
                    MsgBox("Fail Ssaving Job Description File", vbCritical, MsgBoxTitle)
                    Exit Sub
                End If
                MsgBox("Saved as " & fileName, vbInformation, MsgBoxTitle)
            End If
        End With
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Tern1.TerPrint(True)
    End Sub
End Class
