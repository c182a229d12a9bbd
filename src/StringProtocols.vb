''' <summary>
''' Protocol rows may hold '*' for a digit that changes from frame to frame.
''' </summary>
Module StringProtocols

    Private ReadOnly rnd As New Random

    ' ---------------------------------------------------------------------
    ' each '*' becomes a random hex digit (bHex) or decimal digit
    Public Function RandomPackage(ByVal strData As String, ByVal bHex As Boolean) As String
        Dim chars() As Char = strData.ToCharArray
        For i As Integer = 0 To chars.Length - 1
            If chars(i) = "*"c Then chars(i) = rnd.Next(If(bHex, 16, 10)).ToString("X")(0)
        Next
        Return New String(chars)
    End Function

End Module
