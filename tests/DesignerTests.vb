' Drives the form review designer as a user would, through FrmReviewDesigner's own grids and
' buttons, on a data folder set up by Program(). The helpers pick rows by id, type into grid cells
' and build a two-section form. Answering and Driving run an action and return the texts of the
' message boxes it raised, answering each prompt in turn. The tests then read the saved form back
' through FormReviewDesigner and oForm, reopen it in the designer and in the blank-form preview,
' and check that bad names, over-limit weights and deletion of the supplied form are refused.
Imports CompPerformanceReview
Imports PerformanceReview

''' <summary>The Form Review Designer and its blank form, driven through FrmReviewDesigner's own controls on a data folder copied from template/.</summary>
Public Class DesignerTests

    ''' <summary>Picks the grid row whose first cell is id and presses b (select or deselect).</summary>
    Private Shared Sub Pick(ByVal g As DataGridView, ByVal id As Integer, ByVal b As Button)
        ' The row is found by the id in its first cell rather than by position, because each
        ' select or deselect reorders the grids; the select and deselect buttons act on the
        ' current cell's row.
        Front(g)
        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = id).Cells(1)
        b.PerformClick()
    End Sub

    ''' <summary>Ids in the first column of a grid.</summary>
    Private Shared Function Ids(ByVal g As DataGridView) As List(Of Integer)
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)).ToList()
    End Function

    ''' <summary>Types into a grid cell and leaves it, answering what the grid's checks show.</summary>
    Private Shared Function TypeCell(ByVal g As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String) As List(Of String)
        Front(g)
        g.CurrentCell = g.Rows(row).Cells(col)
        ' BeginEdit creates the editing control; the text set on it is what EndEdit validates and
        ' commits, so the grid's own checks run as if the value had been typed.
        g.BeginEdit(True)
        g.EditingControl.Text = text
        ' An empty list means EndEdit accepted the value without showing any message.
        Return Answering(Sub() g.EndEdit())
    End Function

    ''' <summary>A new form as the user builds it: the defaults cut to two sections, the three competencies, weights, then OK and a name.</summary>
    Private Shared Function Design(ByVal f As FrmReviewDesigner, ByVal name As String) As List(Of String)
        f.NewToolStripButton.PerformClick()
        ' ToList takes the ids before the loop, because each deselect removes a row from the grid;
        ' every section except 22 and 24 is dropped.
        For Each id In Ids(f.dgSelectedSection).Where(Function(s) s <> 22 AndAlso s <> 24).ToList()
            Pick(f.dgSelectedSection, id, f.btnDeselSection)
        Next
        ' The title is set on the bound table directly; GetForm later reads it back, and the blank
        ' preview shows it as OBJECTIVES.
        CType(f.dgSelectedSection.DataSource, DataTable).Select("SectionID = 24")(0)("SubName") = "Objectives"
        ' Ids returns a copied list, so moving rows out of the available grid does not disturb
        ' this loop.
        For Each id In Ids(f.dgAvailCompetency)
            Pick(f.dgAvailCompetency, id, f.btnSelCompetency)
        Next
        Front(f.cbUseGoal)
        f.cbUseGoal.Checked = True
        f.cbUseCompetency.Checked = True
        ' Weights of 40, 30 and 30 go into column 4 of rows 0, 1 and 2, a total of 100.
        For Each w In {"40", "30", "30"}.Select(Function(v, i) New With {v, i})
            TypeCell(f.dgCompetencyWeights, w.i, 4, w.v)
        Next
        ' Section weights of 40 for row 1 and 60 for row 0 make 100; the grid refuses any value
        ' above what the other rows leave, as NoNameTakenNameAndWeightsOver100AreRefused shows.
        TypeCell(f.dgSectionWeight, 1, 1, "40")
        TypeCell(f.dgSectionWeight, 0, 1, "60")
        Front(f.btnOK)
        ' OK asks for the form name, and name is typed into that prompt; the returned list holds
        ' the prompt texts shown.
        Return Answering(Sub() f.btnOK.PerformClick(), name)
    End Function

    <Fact>
    Public Sub NewFormWithTwoSectionsSavesReopensAndIsOfferedForReviews()
        Program()
        ' An empty SelectedFormID opens the designer on a new, unsaved form.
        Using f As New FrmReviewDesigner With {.SelectedFormID = ""}
            f.Show()
            Assert.Equal({"Form Name : "}, Design(f, "Two Section Review"))
            ' A successful save closes and disposes the designer.
            Assert.True(f.IsDisposed)
        End Using
        ' offered in the employee's Appraisal Criteria list, which FrmReviewTrs reads the form from
        Dim list As DataTable = Nothing
        Assert.True(oForm.ListForm(list, True), oForm.ErrMessage)
        Dim id = CInt(list.Select("FormName = 'Two Section Review'").Single()("FormID"))

        ' A second FormReviewDesigner on the same files reads the saved form back, independently
        ' of the designer.
        Dim back As New FormReviewDesigner(gstrDBForms, gstrDBConfig)
        Assert.True(back.GetForm(id), back.ErrMessage)
        Assert.Equal("Objectives", back.FormSections.Select("SectionID = 24")(0)("SubName"))
        ' Sorted by SectionID, section 22 carries 60 and section 24 carries 40.
        Assert.Equal({60.0, 40.0}, back.FormSections.Select("", "SectionID").Select(Function(r) Val(r("SectionWeight"))))
        Assert.Equal({40.0, 30.0, 30.0}, back.FormElements.Rows.Cast(Of DataRow)().Select(Function(r) Val(r("Weight"))))
        Assert.Equal({"Unsatisfactory", "Needs Improvement", "Meets Expectations", "Exceeds Expectations", "Outstanding"},
                     back.FormRatings.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("RatingText"))))
        ' the colour limits of a five-step scale, low rating lowest: the lower bounds of levels 2 and 3
        Assert.Equal(1.75, back.LimitLow)
        Assert.Equal(2.75, back.LimitHigh)

        Using f As New FrmReviewDesigner With {.SelectedFormID = CStr(id)}
            f.Show()
            Assert.Equal("Two Section Review", f.txtFormName.Text)
            Assert.Equal({24, 22}, Ids(f.dgSelectedSection))
            Assert.Equal(3, f.dgSelectedCompetency.Rows.Count)
            Assert.Equal(3, f.dgCompetencyWeights.Rows.Count)
            ' Five rating levels is the new form's default; numLevel holds a Decimal.
            Assert.Equal(5D, f.numLevel.Value)
            Assert.True(f.cbIncludeNumeric.Checked) ' Numeric Ratings, as the new form had it
            Assert.Equal("Outstanding", f.cboRate1.Text)
            ' The weight grid shows the value as text with a percent sign.
            Assert.Equal("60%", f.dgSectionWeight.Rows(0).Cells(1).Value)
            ' objectives moved last and a four-level scale: both come back as saved, and again after a second save
            Front(f.dgSelectedSection)
            f.dgSelectedSection.CurrentCell = f.dgSelectedSection.Rows(0).Cells(1)
            ' The current row is the first one, section 24, and btnDown moves it below 22.
            f.btnDown.PerformClick()
            f.numLevel.Value = 4
            Front(f.btnOK)
            ' Saving over an existing form asks for confirmation, answered Yes.
            Assert.Equal({"Replace existing form review design ?"}, Answering(Sub() f.btnOK.PerformClick(), "Yes"))
        End Using
        ' Two passes check that the order and level count stay the same after reopening and saving
        ' again with no changes.
        For Each pass In {1, 2}
            Using f As New FrmReviewDesigner With {.SelectedFormID = CStr(id)}
                f.Show()
                Assert.Equal({22, 24}, Ids(f.dgSelectedSection))
                Assert.Equal(4D, f.numLevel.Value)
                Front(f.btnOK)
                Assert.Equal({"Replace existing form review design ?"}, Answering(Sub() f.btnOK.PerformClick(), "Yes"))
            End Using
        Next
        Assert.True(back.GetForm(id), back.ErrMessage)
        ' The four-level scale is stored with numeric ratings 1 to 4.
        Assert.Equal({1, 2, 3, 4}, back.FormRatings.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("RatingNumeric"))))
    End Sub

    <Fact>
    Public Sub BlankFormOfADesignedFormShowsItsHeadingsSectionsAndCompetencies()
        Program()
        Using f As New FrmReviewDesigner With {.SelectedFormID = ""}
            f.Show()
            Design(f, "Two Section Review")
        End Using
        ' After the designer's save, oForm.FormID holds the id of the form just saved.
        Dim id = CInt(oForm.FormID)
        Using p As New FrmDocReviewBlank With {.FormID = id}
            p.Show()
            ' Pending window messages are processed before the preview's text is read.
            Application.DoEvents()
            Dim info As New SubSystems.TE.tc.StrTerField, line = "", objs As Integer() = Nothing, text As New List(Of String)
            p.Tern1.GetTerFields(info)
            ' Every line of the preview's text control is collected, trimmed, into text.
            For i = 0 To info.TotalLines - 1
                p.Tern1.TerGetLine(i, line, objs)
                text.Add(line.Trim())
            Next
            Assert.Equal("Preview Blank Document - Two Section Review", p.Text)
            ' Contains on a list needs an exact match, so each expected string must be a whole
            ' trimmed line of the preview.
            For Each s In {"Name:", "Department:", "PERFORMANCE COMPETENCIES", "OBJECTIVES", "Communication", "Job Knowledge", "Teamwork", "Weight : 40%"}
                Assert.Contains(s, text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub NoNameTakenNameAndWeightsOver100AreRefused()
        Program()
        Using f As New FrmReviewDesigner With {.SelectedFormID = ""}
            f.Show()
            ' Answering the name prompt with nothing leaves the designer open and saves nothing.
            Assert.Equal({"Form Name : "}, Design(f, ""))
            Assert.False(f.IsDisposed)
            ' The duplicate-name check matches 'standard review ' against the supplied Standard
            ' Review, so case and the trailing space do not save it.
            Assert.Equal({"Form Name : ", "Form already exist!"}, Answering(Sub() f.btnOK.PerformClick(), "standard review "))
            ' The cap of 60 is 100 less the 40 held by the other section; the refused value leaves
            ' the cell at 60%.
            Assert.Equal({"Maximum weight value is 60"}, TypeCell(f.dgSectionWeight, 0, 1, "70"))
            Assert.Equal("60%", f.dgSectionWeight.Rows(0).Cells(1).Value)
            ' For row 2 the cap of 30 is 100 less rows 0 and 1 (40 + 30).
            Assert.Equal({"Maximum value is 30"}, TypeCell(f.dgCompetencyWeights, 2, 4, "50"))
            Assert.True(f.rbPCT.Checked)
        End Using
        Dim list As DataTable = Nothing
        Assert.True(oForm.ListForm(list), oForm.ErrMessage)
        ' After all the refusals, the supplied form is the only one listed.
        Assert.Equal(1, list.Rows.Count)
    End Sub

    <Fact>
    Public Sub NewDesignAfterAFormWasReadIsAddedAndDeletesButTheSuppliedOneDoesNot()
        Program()
        ' Reading form 24 first leaves oForm holding that form; the new design must still be added
        ' as a new form, not written over 24.
        Assert.True(oForm.GetForm(24), oForm.ErrMessage)    ' as a review or the blank preview leaves it
        Using f As New FrmReviewDesigner With {.SelectedFormID = ""}
            f.Show()
            Assert.Equal({"Form Name : "}, Design(f, "Fresh"))
        End Using
        Dim id = CInt(oForm.FormID)
        Assert.NotEqual(24, id)
        Dim name = ""
        ' The supplied form keeps its name.
        Assert.True(oForm.GetFormName(24, name)) : Assert.Equal("Standard Review", name)

        Using f As New FrmReviewDesigner With {.SelectedFormID = "24"}
            f.Show()
            Assert.Equal({"Can not delete predefined document."}, Answering(Sub() f.DeleteToolStripMenuItem.PerformClick()))
        End Using
        Using f As New FrmReviewDesigner With {.SelectedFormID = CStr(id)}
            f.Show()
            Assert.Equal({"Are you sure you want to delete this document?", "Document deleted."},
                         Answering(Sub() f.DeleteToolStripMenuItem.PerformClick(), "Yes"))
            ' After the delete, the designer resets to an untitled form.
            Assert.Equal("Untitled", f.txtFormName.Text)
        End Using
        Assert.False(oForm.GetForm(id))
        ' The form's ratings are removed along with it.
        Assert.Equal(0, CInt(New clsDatabase(gstrDBForms, "ADMIN", "", "").ExecuteScalar("select count(*) from FormRatings where FormID = " & id)))
    End Sub

End Class
