' Stands in for BRADANOR_Product_Activation.INIAccess of the maker's licence library:
' reads and writes plain INI files ([section] / key=value), like GetPrivateProfileString.
Imports System.IO

Namespace BRADANOR_Product_Activation
    Public Class INIAccess

        ''' <summary>Value of key in section (both matched without regard to case), or defaultValue.</summary>
        Public Function INIRead(ByVal iniFile As String, ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            Dim path As String = LocalPath(iniFile)
            If Not File.Exists(path) Then Return defaultValue
            Dim inSection As Boolean = False
            For Each line As String In File.ReadAllLines(path)
                Dim t As String = line.Trim()
                If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                    inSection = String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso t.Contains("=") AndAlso
                       String.Equals(t.Substring(0, t.IndexOf("="c)).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return t.Substring(t.IndexOf("="c) + 1).Trim()
                End If
            Next
            Return defaultValue
        End Function

        ''' <summary>Sets key=value in section, adding the key, the section or the file as needed.</summary>
        Public Sub INIWrite(ByVal iniFile As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Dim path As String = LocalPath(iniFile)
            Dim lines As New List(Of String)
            If File.Exists(path) Then lines.AddRange(File.ReadAllLines(path))
            Dim sectionAt As Integer = -1
            Dim insertAt As Integer = lines.Count
            For i As Integer = 0 To lines.Count - 1
                Dim t As String = lines(i).Trim()
                If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                    If sectionAt >= 0 Then Exit For
                    If String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase) Then sectionAt = i : insertAt = i + 1
                ElseIf sectionAt >= 0 AndAlso t.Contains("=") Then
                    If String.Equals(t.Substring(0, t.IndexOf("="c)).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                        lines(i) = key & "=" & value
                        File.WriteAllLines(path, lines)
                        Return
                    End If
                    insertAt = i + 1
                End If
            Next
            If sectionAt < 0 Then
                lines.Add("[" & section & "]")
                insertAt = lines.Count
            End If
            lines.Insert(insertAt, key & "=" & value)
            File.WriteAllLines(path, lines)
        End Sub

        ''' <summary>
        ''' The callers build Windows paths ("dir\PR.INI" for a file written PR.ini): backslashes become the
        ''' system separator and an existing file whose name differs only in case is used.
        ''' </summary>
        Friend Shared Function LocalPath(ByVal iniFile As String) As String
            Dim p As String = iniFile.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            Dim dir As String = System.IO.Path.GetDirectoryName(p)
            If File.Exists(p) OrElse Not Directory.Exists(dir) Then Return p
            Dim name As String = System.IO.Path.GetFileName(p)
            For Each f As String In Directory.GetFiles(dir)
                If String.Equals(System.IO.Path.GetFileName(f), name, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
            Return p
        End Function
    End Class
End Namespace
