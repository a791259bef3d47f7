' Strips HTML tags by deleting each shortest single-line <...> match.
Imports System.Text.RegularExpressions
Module MdlStripHtml

    Public Function StripTags(html)
        Return Regex.Replace(html, "<.*?>", "")
    End Function

End Module
