''' <summary>Codes of the CONFIGURATION group of table INICONFIG (Configuration.GetConfiguration).</summary>
Public Enum enumINIConfigItem
    enBusinessName = 1
    enBusinessNameAlignment = 2
    enLogoPath = 3
    enLogoAlignment = 4
    enFormatDate = 5
    enDtEmpListFrom = 6
    enDtEmpListTo = 7
    enIgnoreZero = 8
    enAutoNumberEmployee = 9
    enPrefixEmpNumber = 10
    enIncludeYrMth = 11
    enLenSeqEmployee = 12
    enViewEmployeeSupportText = 13
    enViewFormResult = 14
    enMaxManagerRights = 15
    enEmployeeListOrder = 16
    enEmpUserDefinedText1 = 17
    enEmpUserDefinedText2 = 18
    enEmpUserDefinedText3 = 19
    enEmpUserDefinedText4 = 20
End Enum

''' <summary>Reviewer categories of a review (column Category): 0 self, 1 peer, 2 manager.</summary>
Public Enum AppraisalCategory
    Peer = 1
End Enum

Public Class GlobalEnum
    ''' <summary>Category of a review result row (as in AppraisalCategory): 1 is a peer, whose name is masked.</summary>
    Public Enum RatingCategory
        Peer = 1
    End Enum
End Class

''' <summary>Title types of the list trees; the name is passed as MyNodeEmpName's TitleType.</summary>
Public Enum APPRAISAL_TYPE
    APR1
End Enum

''' <summary>Indices of FrmImage.ImageListEmployee.</summary>
Public Enum ImageEmp
    GROUP = 0
End Enum
