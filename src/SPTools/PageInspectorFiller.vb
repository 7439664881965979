' Downloads the page set through PageURL and turns it into display-ready strings for a page
' inspection report. FetchPage starts a WebFetcher whose DataArrival event runs DataArrived.
' DataArrived extracts the title, description, keywords, applet and frame counts, images lacking
' ALT text, the heading count, the word count and a text-to-code ratio. It raises a Status at each
' step and "Done" at the end. The read-only properties return Nothing until DataArrived has run,
' so they should be read after "Done".
Namespace SPTools
Public Class PageInspectorFiller
    Public Event Status(ByVal Status As String, ByVal Details As String)
    Private m_URL As String
    Private m_Title As String
    Private m_Description As String
    Private m_Keywords As String
    Private m_Applets As String
    Private m_Frames As String
    Private m_ALT As String
    Private m_Headings As String
    Private m_WordCount As String
    Private m_CodetoText As String
    ''' <summary>
    ''' PageURL must be set first, since its value is copied into the fetcher here.
    ''' </summary>
    Public Sub FetchPage()
        Dim oFetcher As New SEOBase.WebFetcher
        oFetcher.URL = m_URL
        AddHandler oFetcher.DataArrival, AddressOf Me.DataArrived
        AddHandler oFetcher.Status, AddressOf Me.StatusArrived
        RaiseEvent Status("Fetching Page", "Downloading " & m_URL)
        oFetcher.Fetch()
    End Sub
    Private Sub DataArrived(ByVal Data As String)
        Dim oExtractor As New SEOBase.Extractor
        RaiseEvent Status("Extracting Data", "Getting Page Title")
        m_Title = oExtractor.GetTitle(Data).Trim
        ' The title is trimmed before the check, so a title made only of spaces also gets the
        ' placeholder; description and keywords are not trimmed, so only an exactly empty value
        ' gets one.
        If m_Title = "" Then m_Title = "< No Title Found >"
        RaiseEvent Status("Extracting Data", "Getting Page Description")
        m_Description = oExtractor.GetDescription(Data)
        If m_Description = "" Then m_Description = "< No Description Found >"
        RaiseEvent Status("Extracting Data", "Getting Keywords")
        m_Keywords = oExtractor.GetKeywords(Data)
        If m_Keywords = "" Then m_Keywords = "< No Keywords Found >"
        'applets and flash
        RaiseEvent Status("Extracting Data", "Getting Applets/Flash Movies")
        ' The count is compared as text, so 0 gives the placeholder and 3 gives "3 Item(s) Found".
        m_Applets = CStr(oExtractor.GetApplets(Data))
        If m_Applets = "0" Then
            m_Applets = "< No Applets Found >"
        Else
            m_Applets &= " Item(s) Found"
        End If
        'frames
        RaiseEvent Status("Extracting Data", "Getting Frames")
        m_Frames = CStr(oExtractor.GetFrames(Data))
        If m_Frames = "0" Then
            m_Frames = "< No Frames Found >"
        Else
            m_Frames &= " Item(s) Found"
        End If
        'alt
        RaiseEvent Status("Extracting Data", "Getting  AlT text")
        Dim oImages As ArrayList = oExtractor.GetImages(Data)
        ' m_ALT holds a running count as text; each image with empty ALTText adds 1. Two such
        ' images give "2 Items do not have ALT Defined", and none gives "< OK >".
        m_ALT = "0"
        For Each oImage As SEOBase.Image In oImages
            If oImage.ALTText = "" Then
                m_ALT = CStr(CDbl(m_ALT) + 1)
            End If
        Next
        If m_ALT = "0" Then
            m_ALT = "< OK >"
        Else
            m_ALT &= " Items do not have ALT Defined"
        End If
        'headings
        RaiseEvent Status("Extracting Data", "Getting  Headings")
        ' Only the number of headings returned is kept, not their text.
        m_Headings = CStr(oExtractor.GetHeadingText(Data).Count)
        If m_Headings = "0" Then
            m_Headings = "< No Headings Found >"
        Else
            m_Headings &= " Heading(s) Found"
        End If
        ' This body text feeds both the word count and the ratio below.
        Dim strTextData As String = oExtractor.GetBody(Data, True, True, 0, False)
        'word count
        RaiseEvent Status("Extracting Data", "Getting  Word Count")
        Dim oWC As New SEOBase.WordCounter
        m_WordCount = CStr(oWC.GetWordCount(strTextData))
        m_WordCount &= " Words Found"
        ' The text length is divided by the raw length, rounded to two places, then multiplied by
        ' 100. For 1234 characters of text in 5000 of code, 0.2468 rounds to 0.25 and gives "Data
        ' is 25% of Total Code".
        m_CodetoText = "Data is " & CStr((Math.Round(strTextData.Length / Data.Length, 2) * 100)) & "% of Total Code"
        RaiseEvent Status("Done", "")
    End Sub
    Private Sub StatusArrived(ByVal Msg As String)
        ' Only the "Download Complete" message is passed on; other fetcher messages are dropped.
        If Msg = "Download Complete" Then
            RaiseEvent Status("Fetching Page", "Complete...")
        End If
    End Sub
    Public Property PageURL() As String
        Get
            Return m_URL
        End Get
        Set(ByVal Value As String)
            m_URL = Value
        End Set
    End Property
    ''' <summary>
    ''' This and the properties below return the strings DataArrived stored, placeholders included.
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            Return m_Title
        End Get
    End Property
    Public ReadOnly Property Description() As String
        Get
            Return m_Description
        End Get
    End Property
    Public ReadOnly Property Keywords() As String
        Get
            Return m_Keywords
        End Get
    End Property
    Public ReadOnly Property Applets() As String
        Get
            Return m_Applets
        End Get
    End Property
    Public ReadOnly Property Frames() As String
        Get
            Return m_Frames
        End Get
    End Property
    Public ReadOnly Property ALT() As String
        Get
            Return m_ALT
        End Get
    End Property
    Public ReadOnly Property Headings() As String
        Get
            Return m_Headings
        End Get
    End Property
    Public ReadOnly Property WordCount() As String
        Get
            Return m_WordCount
        End Get
    End Property
    Public ReadOnly Property CodetoText() As String
        Get
            Return m_CodetoText
        End Get
    End Property
End Class
End Namespace
