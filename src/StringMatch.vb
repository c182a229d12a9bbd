Imports System.Text.RegularExpressions

''' <summary>
''' Checks on the text typed into the boxes and grids.
''' </summary>
Module StringMatch

    ' ---------------------------------------------------------------------
    ' True when every character is in the regular-expression class, e.g. "0-9A-F "
    Public Function CheckLegalChars(ByVal strData As String, ByVal strClass As String, ByVal bIgnoreCase As Boolean) As Boolean
        Dim options As RegexOptions = If(bIgnoreCase, RegexOptions.IgnoreCase, RegexOptions.None)
        Return Regex.IsMatch(strData, "^[" & strClass & "]*$", options)
    End Function

    ' ---------------------------------------------------------------------
    ' the integer in the text, 0 when there is none
    Public Function ParseInteger(ByVal strData As String) As Integer
        Dim nValue As Integer = 0
        Integer.TryParse(strData, nValue)
        Return nValue
    End Function

    ' ---------------------------------------------------------------------
    ' same length, and each character equal or the wildcard in the pattern
    Public Function StringCompareWithFuzzy(ByVal strPattern As String, ByVal strData As String, ByVal chWildcard As Char, ByVal bIgnoreCase As Boolean) As Boolean
        If strPattern.Length <> strData.Length Then Return False
        If bIgnoreCase Then
            strPattern = strPattern.ToUpper
            strData = strData.ToUpper
        End If
        For i As Integer = 0 To strPattern.Length - 1
            If strPattern(i) <> chWildcard AndAlso strPattern(i) <> strData(i) Then Return False
        Next
        Return True
    End Function

End Module
