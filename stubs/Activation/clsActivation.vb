' Stands in for BRADANOR_Product_Activation.clsActivation of the maker's licence library: product
' title, version and edition from the plain NPSettings_PR.ini; it never activates (evaluation stays on).
Imports System.Globalization

Namespace BRADANOR_Product_Activation
    Public Class clsActivation

        Public Enum ProductEdition
            Professional
            Enterprise
            Consultant
            ConsultantAuthor
        End Enum

        Public Enum ActivationResultStatus
            Activated
            Reactivated
            NoActivation
            ActivatedStatusOK
            AlreadyActivated
            EvaluationPeriodExpired
            EvaluationPeriodRemains10DaysOrLess
        End Enum

        ''' <summary>The edition code of the single-user edition.</summary>
        Public Class EditionCodes
            Public ReadOnly Professional As String = "C41C8"
        End Class

        ''' <summary>What the settings file says about the product. Nothing activates it, so it is always a demo.</summary>
        Public Class ProdInfo
            Public ReadOnly Property ProductTitle As String
            Public ReadOnly Property YearVersion As String
            Public ReadOnly Property EditionCode As String
            Public ReadOnly Property CurProdEdition As ProductEdition
            Public ReadOnly Property AllEditionCode As New EditionCodes
            Public ReadOnly Property IsDemoVersion As Boolean = True

            Friend Sub New(ByVal title As String, ByVal version As String, ByVal code As String, ByVal edition As ProductEdition)
                ProductTitle = title
                YearVersion = version
                EditionCode = code
                CurProdEdition = edition
            End Sub
        End Class

        ''' <summary>The product settings file. It is kept plain, so decrypting and encrypting change nothing.</summary>
        Public Class PSettingsFile
            Public ReadOnly DecryptedINIFilePath As String
            Friend Sub New(ByVal path As String)
                DecryptedINIFilePath = path
            End Sub
            Public Sub DecryptPSINI()
            End Sub
            Public Sub EncryptPSINI(ByVal deleteDecrypted As Boolean)
            End Sub
        End Class

        Private Const Section As String = "Application Info"
        Private ReadOnly ini As New INIAccess

        Public Event DblCheckActStatusComplete(ByVal ActivationResult As ActivationResultStatus, ByVal rtnMsg As String)

        Public ReadOnly PSettingsINI As PSettingsFile
        Private _prodInfo As ProdInfo
        Public ReadOnly Property MyProdInfo As ProdInfo
            Get
                Return _prodInfo
            End Get
        End Property

        ''' <summary>settingsFile is the product settings file beside the program (startupPath).</summary>
        Public Sub New(ByVal startupPath As String, ByVal settingsFile As String)
            PSettingsINI = New PSettingsFile(IO.Path.Combine(startupPath, settingsFile))
        End Sub

        ''' <summary>Reads title, version and edition; False when the settings file is missing.</summary>
        Public Function InitializeProductInfo(ByVal progress As Label) As Boolean
            Dim path As String = PSettingsINI.DecryptedINIFilePath
            If Not IO.File.Exists(INIAccess.LocalPath(path)) Then Return False
            If progress IsNot Nothing Then
                progress.Text = " Reading product information..."
                progress.Refresh()
            End If
            Dim edition As ProductEdition
            If Not [Enum].TryParse(ini.INIRead(path, Section, "Edition", ""), True, edition) Then edition = CType(-1, ProductEdition)
            _prodInfo = New ProdInfo(ini.INIRead(path, Section, "ProductTitle", ""), ini.INIRead(path, Section, "YearVersion", ""),
                                      ini.INIRead(path, Section, "EditionCode", ""), edition)
            Return True
        End Function

        ''' <summary>Day of the last update check (Date.MinValue if none); kept in the settings file.</summary>
        Public Property LastUpdateCheckDate As Date
            Get
                Dim d As Date
                If Date.TryParseExact(ini.INIRead(PSettingsINI.DecryptedINIFilePath, Section, "LastUpdateCheck", ""), "yyyy-MM-dd",
                                      CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                Return Date.MinValue
            End Get
            Friend Set(ByVal value As Date)
                ini.INIWrite(PSettingsINI.DecryptedINIFilePath, Section, "LastUpdateCheck", value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
            End Set
        End Property

        ''' <summary>No licence server answers here: the product is never activated.</summary>
        Public Function CheckActivationStatus(ByVal interactive As Boolean) As ActivationResultStatus
            If interactive Then
                MessageBox.Show("The product could not be activated: no activation server can be reached." & vbNewLine &
                                "It stays in evaluation mode.", MyProdInfo.ProductTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return ActivationResultStatus.NoActivation
        End Function

        ''' <summary>The second (online) check refuses as well.</summary>
        Public Sub DblCheckActivationStatus()
            RaiseEvent DblCheckActStatusComplete(ActivationResultStatus.NoActivation, "The product is not activated.")
        End Sub
    End Class
End Namespace
