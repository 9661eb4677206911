Imports BRADANOR_Product_Activation
''' <summary>
''' Read-only dialog filled entirely by its Load handler; the designer makes OKButton both the
''' CancelButton and a DialogResult.Cancel button, so Esc and OK both close it.
''' </summary>
Public NotInheritable Class AboutPerformanceReview

    ''' <summary>
    ''' The title comes from the activation product info, falling back first to the assembly Title
    ''' attribute and then to the assembly name without its extension.
    ''' </summary>
    Private Sub AboutPerformanceReview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sProdTitle As String = GlobalVariable.ActivationInst.MyProdInfo.ProductTitle
        If sProdTitle.Trim = "" Then
            If My.Application.Info.Title <> "" Then
                sProdTitle = My.Application.Info.Title
            Else
                sProdTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If
        End If
        Me.Text = String.Format("About {0}", sProdTitle)

        ' The edition enum name is matched case-insensitively, and ConsultantAuthor is shown as
        ' Enterprise Gold. Any other edition adds nothing, so title Review with edition Enterprise
        ' gives "Review [Enterprise]", while an unmatched edition gives just "Review".
        Dim sProductVersion As String = ""
        If String.Compare(System.Enum.GetName(GetType(BRADANOR_Product_Activation.clsActivation.ProductEdition), _
                                    GlobalVariable.ActivationInst.MyProdInfo.CurProdEdition), "Professional", True) = 0 Then
            sProductVersion = "Professional"

        ElseIf String.Compare(System.Enum.GetName(GetType(BRADANOR_Product_Activation.clsActivation.ProductEdition), _
                                    GlobalVariable.ActivationInst.MyProdInfo.CurProdEdition), "Enterprise", True) = 0 Then
            sProductVersion = "Enterprise"

        ElseIf String.Compare(System.Enum.GetName(GetType(BRADANOR_Product_Activation.clsActivation.ProductEdition), _
                                    GlobalVariable.ActivationInst.MyProdInfo.CurProdEdition), "Consultant", True) = 0 Then
            sProductVersion = "Consultant"

        ElseIf String.Compare(System.Enum.GetName(GetType(BRADANOR_Product_Activation.clsActivation.ProductEdition), _
                                    GlobalVariable.ActivationInst.MyProdInfo.CurProdEdition), "ConsultantAuthor", True) = 0 Then
            sProductVersion = "Enterprise Gold"

        End If

        If sProductVersion.Trim = "" Then
            sProductVersion = sProdTitle
        Else
            sProductVersion = sProdTitle & " [" & sProductVersion & "]"
        End If
        ' Last fallback to the assembly ProductName if the composed text is still blank.
        If sProductVersion.Trim = "" Then
            sProductVersion = My.Application.Info.ProductName
        End If

        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = sProductVersion
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName & "  (http://www.vendor.example/)"
        ' Any failure reading EULA.txt from the startup folder, not only a missing file, shows the
        ' missing-file message instead.
        Try
            Me.TextBoxDescription.Text = ReadEntireFile(System.Windows.Forms.Application.StartupPath & "\EULA.txt")
        Catch ex As Exception
            Me.TextBoxDescription.Text = "File " & System.Windows.Forms.Application.StartupPath & "\EULA.txt is missing."
        End Try


        ' Shows ActiveDir from the Applications section of the settings INI in the common
        ' application data product folder; an absent key leaves only the prefix.
        Dim strConfigFileName As String = GlobalVariable.CommonAppDataProductDir & "\" & GlobalVariable.SettingsINIFileName
        Dim acINIAccess As New INIAccess()
        Me.txtWorkingDir.Text = "Working Directory : " & acINIAccess.INIRead(strConfigFileName, "Applications", "ActiveDir", "")

        ' Gives OK the focus so Enter closes the dialog at once.
        OKButton.Select()
    End Sub

    ''' <summary>
    ''' StreamReader picks the encoding from a byte order mark, defaulting to UTF-8; any exception
    ''' reaches the catch in the Load handler.
    ''' </summary>
    Private Function ReadEntireFile(ByVal FileName As String) As String
        Dim oReader As New System.IO.StreamReader(FileName)
        ReadEntireFile = oReader.ReadToEnd
        oReader.Close()
    End Function

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
