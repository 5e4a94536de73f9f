''' <summary>
''' Reads and writes keys of an INI file, in the manner of the Windows profile functions: sections
''' and keys match without regard to case.
''' </summary>
Public Class PrivateProfileString

    ''' <summary>
    ''' Returns the value of strKey in [strSection] of strFile, or strDefault where the file, the
    ''' section or the key is missing.
    ''' </summary>
    Public Shared Function GetIni(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String, ByVal strFile As String) As String
        If IO.File.Exists(strFile) = False Then
            Return strDefault
        End If

        Dim blnInSection As Boolean = False
        For Each strLine As String In IO.File.ReadAllLines(strFile)
            strLine = Trim(strLine)
            If strLine.StartsWith("[") And strLine.EndsWith("]") Then
                blnInSection = String.Equals(Trim(Mid(strLine, 2, Len(strLine) - 2)), strSection, StringComparison.OrdinalIgnoreCase)
            ElseIf blnInSection And InStr(strLine, "=") > 0 Then
                If String.Equals(Trim(Left(strLine, InStr(strLine, "=") - 1)), strKey, StringComparison.OrdinalIgnoreCase) Then
                    Return Trim(Mid(strLine, InStr(strLine, "=") + 1))
                End If
            End If
        Next
        Return strDefault
    End Function

    ''' <summary>
    ''' Sets strKey in [strSection] of strFile to strValue, adding the file, the section or the key
    ''' where missing. Every other section and key stays as it was.
    ''' </summary>
    Public Shared Sub PutIni(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String, ByVal strFile As String)
        Dim lstLines As New List(Of String)
        If IO.File.Exists(strFile) Then
            lstLines.AddRange(IO.File.ReadAllLines(strFile))
        End If

        ' The key goes at the end of its section: before the next header, or at the end of the file.
        Dim intSection As Integer = -1
        Dim intEnd As Integer = lstLines.Count
        For intLoop As Integer = 0 To lstLines.Count - 1
            Dim strLine As String = Trim(lstLines(intLoop))
            If strLine.StartsWith("[") And strLine.EndsWith("]") Then
                If intSection >= 0 Then
                    intEnd = intLoop
                    Exit For
                End If
                If String.Equals(Trim(Mid(strLine, 2, Len(strLine) - 2)), strSection, StringComparison.OrdinalIgnoreCase) Then
                    intSection = intLoop
                End If
            ElseIf intSection >= 0 And InStr(strLine, "=") > 0 Then
                If String.Equals(Trim(Left(strLine, InStr(strLine, "=") - 1)), strKey, StringComparison.OrdinalIgnoreCase) Then
                    lstLines(intLoop) = strKey & "=" & strValue
                    IO.File.WriteAllLines(strFile, lstLines)
                    Exit Sub
                End If
            End If
        Next

        If intSection < 0 Then
            lstLines.Add("[" & strSection & "]")
            intEnd = lstLines.Count
        End If
        lstLines.Insert(intEnd, strKey & "=" & strValue)
        IO.File.WriteAllLines(strFile, lstLines)
    End Sub
End Class
