''' <summary>
''' The program's shared state: business objects, data file paths, settings names and folders, message
''' styles and texts, and flags. My/MyApplication.vb (Startup, SetApplicationObject) and SplashScreen fill
''' most of it; the rest starts with the values below.
''' </summary>
Public Module GlobalVariable
    ' Business objects (SetApplicationObject; oUser at logon) and the activation object (SplashScreen).
    Public oConfig As CompPerformanceReview.Configuration
    Public oEmp As CompPerformanceReview.Employee
    Public oEmpGoal As CompPerformanceReview.EmpGoal
    Public oEmpLog As CompPerformanceReview.EmpLog
    Public oForm As CompPerformanceReview.FormReviewDesigner
    Public oDoc As CompPerformanceReview.clsDocReview
    Public oUser As CompPerformanceReview.UserAuthorization
    Public ActivationInst As BRADANOR_Product_Activation.clsActivation

    ' Data files in the working directory.
    Public gstrDBConfig As String
    Public gstrDBForms As String
    Public gstrDBEmpTree As String
    Public gstrDBEmpPR As String
    Public gstrDBPRTrans As String
    ' Database user and passwords handed to clsDatabase (the other callers pass "ADMIN", "", "").
    Public gDBUserID As String = "ADMIN"
    Public gDBUserPWD As String = ""
    Public gDBPwd As String = ""

    ' Settings files, folders and program files.
    Public PSettingsINIFileName As String
    Public SettingsINIFileName As String
    Public ProdFileExt As String
    Public ProdSplashFName As String
    Public CommonAppDataCompanyName As String
    Public CommonAppDataProductName As String
    Public CommonAppDataCompanyDir As String
    Public CommonAppDataProductDir As String
    Public gHelpFile As String
    Public gAdviceFile As String
    Public gstrFormatDate As String

    ' Message boxes: title until the company name is known, styles, texts.
    Public MsgBoxTitle As String = "Performance Review"
    Public pMsgYesNo As MsgBoxStyle
    Public pMsgInfo As MsgBoxStyle
    Public pMsgCritical As MsgBoxStyle
    Public MsgAdminCannotExecuteFunction As String = "The ADMIN user can not execute this function." & vbCrLf & "Please log on as an employee."
    Public MsgMarkAsFinalDocument As String = "Once marked as final, the document can no longer be edited." & vbCrLf & "Mark this document as final ?"
    Public MsgOpenFinalDocument As String = "This document has been marked as final." & vbCrLf & "Open it again for editing ?"

    ' Flags.
    Public isAuthorMode As Boolean
    Public isShowPeerName As Boolean
    Public isInReviewScreen As Boolean
    Public isChangingCurrency As Boolean
    Public isChangingPayFrequency As Boolean
    Public isChangingTaxStatus As Boolean
    ' True until FrmEmployee finds no job-description application installed.
    Public isHasJDApplication As Boolean = True

    ' Version of the standard competencies ("STD" elements).
    Public iCompetencyVersion As Integer = 1

    ' Row colours of the list trees (employee rows, header rows) and one colour per chart point.
    Public ColorGrid1 As Color = Color.AliceBlue
    Public ColorGrid2 As Color = Color.LightSteelBlue
    Public ArrColor() As Color = {Color.SteelBlue, Color.IndianRed, Color.OliveDrab, Color.Goldenrod, Color.MediumPurple,
                                  Color.Teal, Color.Chocolate, Color.CornflowerBlue, Color.Crimson, Color.DarkSeaGreen,
                                  Color.Orange, Color.SlateGray, Color.Orchid, Color.CadetBlue, Color.DarkKhaki,
                                  Color.Tomato, Color.MediumSeaGreen, Color.RoyalBlue, Color.Sienna, Color.PaleVioletRed}
End Module
