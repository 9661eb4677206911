' Stands in for BRADANOR_Product_Activation.clsOnlineUpdateClient of the maker's licence library:
' no network is reached and no update is ever found; it only records the day of the check.
Namespace BRADANOR_Product_Activation
    Public Class clsOnlineUpdateClient

        ''' <summary>Raised when an update needs the program to close; nothing here raises it.</summary>
        Public Event endall()

        Public Function UpdateExists(ByVal productTitle As String, ByVal editionCode As String, ByVal version As String) As Boolean
            Return False
        End Function

        ''' <summary>There is never an update to run.</summary>
        Public Sub ExecuteUpdate(ByVal assemblyName As String, ByVal version As String)
        End Sub

        ''' <summary>Records today as the day of the last check, so the check runs at most once a day.</summary>
        Public Sub SetUpdateCheckDate(ByVal activation As clsActivation)
            activation.LastUpdateCheckDate = Date.Today
        End Sub
    End Class
End Namespace
