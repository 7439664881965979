Namespace SEOTools

    ''' <summary>
    ''' A link's text and URL, together with its PageURL.
    ''' </summary>
    Public Structure BackLink
        Dim LinkText, LinkURL, PageURL As String
    End Structure

End Namespace
