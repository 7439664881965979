Namespace SEOBase

    ''' <summary>
    ''' Text and target URL of one link.
    ''' </summary>
    Public Structure Link
        Dim LinkText, LinkURL As String

    End Structure

    ''' <summary>
    ''' Source and alternate text of one image.
    ''' </summary>
    Public Structure Image
        Dim ImageSrc, ALTText As String
    End Structure

    ''' <summary>
    ''' A word and how many times it occurs.
    ''' </summary>
    Public Structure WordDetails
        Dim Word As String
        Dim Count As Long
    End Structure

    ''' <summary>
    ''' A keyword paired with its count.
    ''' </summary>
    Public Structure OvertureKeyword
        Dim Keyword As String
        Dim Count As Long
    End Structure

End Namespace
