Option Explicit On
Option Strict On

Imports System
Imports System.Text.RegularExpressions

' ---------------------------------------------------------------------------------------------------------------------------------
' StringTrimmer Class
' Purpose: This Class is used to trim the Beginning and the End of strings.
' ---------------------------------------------------------------------------------------------------------------------------------

Module StringTrimmer
    Public Function TrimPlus(Text As String) As String
        If Text Is Nothing = False Then
            ' Multiline makes ^ and $ match at every line; since \s also matches line breaks,
            ' blank lines can be removed too.
            Dim MyStringTrimmer As New Regex("^[\s]+|[\s]+$", RegexOptions.Multiline)
            Return MyStringTrimmer.Replace(Text, "")
        Else
            ' Nothing returns an empty string, so callers never receive Nothing.
            Return ""
        End If
    End Function
End Module
