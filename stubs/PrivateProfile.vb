''' <summary>
''' Stand-in for the two profile calls of kernel32.dll that basMain used, which this machine does
''' not have. It keeps the INI file as plain UTF-8 text: sections and keys match without regard to
''' case, a value is read trimmed and without one pair of surrounding double quotes, a Nothing key
''' deletes the whole section and a Nothing value deletes the key.
''' </summary>
Module PrivateProfile

  ''' <summary>Reads one value, or lpDefault (empty when Nothing) when the key is missing. The
  ''' result is cut to nSize - 1 characters and its length returned.</summary>
  Public Function GetPrivateProfileString(ByVal lpApplicationName As String, _
                                          ByVal lpKeyName As String, _
                                          ByVal lpDefault As String, _
                                          ByVal lpReturnedString As Text.StringBuilder, _
                                          ByVal nSize As UInt32, _
                                          ByVal lpFileName As String) As UInt32
    Dim lines As List(Of String) = fReadLines(lpFileName)
    Dim intIdx As Integer = fFindKey(lines, fFindSection(lines, lpApplicationName), lpKeyName)
    Dim strValue As String = If(lpDefault, "").Trim()

    If intIdx > -1 Then
      strValue = lines(intIdx).Substring(lines(intIdx).IndexOf("="c) + 1).Trim()
      If strValue.Length >= 2 AndAlso strValue.StartsWith("""") AndAlso strValue.EndsWith("""") Then
        strValue = strValue.Substring(1, strValue.Length - 2)
      End If
    End If
    If strValue.Length > nSize - 1 Then
      strValue = strValue.Substring(0, nSize - 1)
    End If

    lpReturnedString.Length = 0
    lpReturnedString.Append(strValue)
    Return strValue.Length
  End Function

  ''' <summary>Adds or replaces one value, adding the section when it is missing.</summary>
  Public Function WritePrivateProfileString(ByVal lpApplicationName As String, _
                                            ByVal lpKeyName As String, _
                                            ByVal lpString As String, _
                                            ByVal lpFileName As String) As Boolean
    Dim lines As List(Of String)
    Dim intSection As Integer
    Dim intIdx As Integer

    Try
      lines = fReadLines(lpFileName)
      intSection = fFindSection(lines, lpApplicationName)
      If lpKeyName Is Nothing Then
        If intSection > -1 Then
          lines.RemoveRange(intSection, fSectionEnd(lines, intSection) - intSection)
        End If
      ElseIf intSection = -1 Then
        If lpString IsNot Nothing Then
          lines.Add("[" & lpApplicationName & "]")
          lines.Add(lpKeyName & "=" & lpString)
        End If
      Else
        intIdx = fFindKey(lines, intSection, lpKeyName)
        If lpString Is Nothing Then
          If intIdx > -1 Then lines.RemoveAt(intIdx)
        ElseIf intIdx > -1 Then
          lines(intIdx) = lpKeyName & "=" & lpString
        Else
          lines.Insert(fSectionEnd(lines, intSection), lpKeyName & "=" & lpString)
        End If
      End If
      IO.File.WriteAllLines(lpFileName, lines)
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

  Private Function fReadLines(ByVal strFileName As String) As List(Of String)
    If IO.File.Exists(strFileName) Then
      Return New List(Of String)(IO.File.ReadAllLines(strFileName))
    End If
    Return New List(Of String)
  End Function

  ''' <summary>The index of the line "[strSection]", or -1.</summary>
  Private Function fFindSection(ByVal lines As List(Of String), ByVal strSection As String) As Integer
    Dim strHeader As String = "[" & strSection & "]"
    Return lines.FindIndex(Function(s) String.Equals(s.Trim(), strHeader, StringComparison.OrdinalIgnoreCase))
  End Function

  ''' <summary>The index of the next section's header, or the line count.</summary>
  Private Function fSectionEnd(ByVal lines As List(Of String), ByVal intSection As Integer) As Integer
    Dim intIdx As Integer = lines.FindIndex(intSection + 1, Function(s) s.TrimStart().StartsWith("["))
    Return If(intIdx = -1, lines.Count, intIdx)
  End Function

  ''' <summary>The index of the line "strKey=..." inside the section whose header is at
  ''' intSection (-1 for none), or -1.</summary>
  Private Function fFindKey(ByVal lines As List(Of String), ByVal intSection As Integer, ByVal strKey As String) As Integer
    Dim i As Integer
    If intSection = -1 Then Return -1
    For i = intSection + 1 To fSectionEnd(lines, intSection) - 1
      If lines(i).Contains("=") AndAlso _
         String.Equals(lines(i).Substring(0, lines(i).IndexOf("="c)).Trim(), strKey, StringComparison.OrdinalIgnoreCase) Then
        Return i
      End If
    Next
    Return -1
  End Function

End Module
