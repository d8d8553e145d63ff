' ---------------------------------------------------------------------------------------------------------------------------------
' BlanksReplacer Class
' Purpose: This Class is used to replace the blanks of a search term by "+", as a query string wants them.
' ---------------------------------------------------------------------------------------------------------------------------------

Module BlanksReplacer
    Public Function ReplaceBlanks(Text As String) As String
        ' Blanks at the beginning and the end are trimmed first, so they do not become "+".
        Dim MyBlanksReplacer As New System.Text.RegularExpressions.Regex("\s+")
        Return MyBlanksReplacer.Replace(TrimPlus(Text), "+")
    End Function
End Module
