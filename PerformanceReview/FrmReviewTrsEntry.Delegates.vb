Option Strict On
Option Explicit On

Imports Microsoft.Win32
Imports tern.WinForm
Imports tern.DataAccess
Imports tern.DataAccessLight
Imports tern.Maus.DataAccess

Partial Public Class FrmReviewTrsEntry
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

#Region "Events Member"
    ''' <summary>
    ''' Takes no arguments, so handlers learn only that completion happened and must query the form
    ''' for any review details.
    ''' </summary>
    Public Delegate Sub CompleteReviewEventHandler()
    ''' <summary>
    ''' A single isAuto flag lets one handler serve both save paths instead of needing two
    ''' delegates.
    ''' </summary>
    Public Delegate Sub SaveReviewEventHandler(ByVal isAuto As Boolean)

    Public Delegate Sub ReformatDocumentEventHandler()

#End Region

End Class
