' Stand-in for SubSystems.TE.tc (the Tern record types): StrTerField, filled by Tern.GetTerFields.
Namespace SubSystems.TE.tc

    ''' <summary>
    ''' What Tern.GetTerFields reports: the number of lines (paragraphs) and pages, and the zero-based
    ''' page holding the cursor.
    ''' </summary>
    Public Class StrTerField
        Public TotalLines, TotalPages, CurPage As Integer
    End Class

End Namespace
