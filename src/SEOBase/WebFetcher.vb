Option Explicit On

Imports System.Threading
Namespace SEOBase
''' <summary>
''' Downloads one URL on a background thread. The Status, DataArrival and ErrorMessage events from
''' the download are raised back in the thread that called Fetch when it has a message loop (a
''' window's), otherwise on the download's thread.
''' </summary>
Public Class WebFetcher
    Public Event DataArrival(ByVal Data As String)
    Public Event Status(ByVal Message As String)
    Public Event ErrorMessage(ByVal Message As String)

    Private m_ProxyServer As String
    Private m_ProxyPort As Integer
    Private m_URL As String
    Private ObjThread As Thread
    Public Sub Fetch()
        ' A blank URL raises ErrorMessage and starts no thread, so no DataArrival follows.
        If m_URL = "" Then

            RaiseEvent ErrorMessage("URL Cannot be blank")
            Exit Sub
        End If
        If m_URL.Substring(0, 4) <> "http" Then
            m_URL = "http://" & m_URL
        End If
        RaiseEvent Status("Connecting to " & URL)
        ' Called from a window, the handlers that fill its lists run on its thread, and the window
        ' goes on painting and taking clicks (a Stop among them) while the download runs.
        Dim Caller As SynchronizationContext = SynchronizationContext.Current
        ObjThread = New Thread(Sub() Start(Caller))
        ' Background, so an unfinished download does not keep the process alive on exit.
        ObjThread.IsBackground = True
        ' Without a window Arrive runs here, and a failure is written to the Clipboard, which needs
        ' an STA thread.
        ObjThread.SetApartmentState(ApartmentState.STA)
        ObjThread.Start()

    End Sub
    ''' <summary>
    ''' The fillers' pause between requests; it ends early once Stopped holds. In a window's
    ''' message loop the window goes on painting and taking clicks (a Stop among them) meanwhile.
    ''' </summary>
    Public Shared Sub Pause(ByVal Milliseconds As Integer, ByVal Stopped As Func(Of Boolean))
        Dim EndTime As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < EndTime And Not Stopped()
            If SynchronizationContext.Current IsNot Nothing Then Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Sub Start(ByVal Caller As SynchronizationContext)
        Dim Response As String = Nothing
        Dim Failure As Exception = Nothing

        Try

            Dim ObjHTTPReq As Net.HttpWebRequest = DirectCast(Net.WebRequest.Create(m_URL), Net.HttpWebRequest)

            Dim ResStream As IO.StreamReader
            Dim ObjHTTPRes As Net.HttpWebResponse

            ' A proxy is used when either the server or the port is set. Local addresses bypass
            ' it.
            If Not (ProxyServer = "" And ProxyPort = 0) Then

                Dim proxy As New Net.WebProxy(m_ProxyServer, m_ProxyPort)

                proxy.BypassProxyOnLocal = True
                ObjHTTPReq.Proxy = proxy

            End If

            ObjHTTPReq.Method = "GET"
            ObjHTTPReq.ContentType = "text/html"
            ObjHTTPReq.KeepAlive = False
            ObjHTTPReq.Referer = m_URL
            ObjHTTPReq.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0b; Windows NT 6.0)"

            ObjHTTPRes = DirectCast(ObjHTTPReq.GetResponse(), Net.HttpWebResponse)

            ResStream = New IO.StreamReader(ObjHTTPRes.GetResponseStream())

            Response = ResStream.ReadToEnd()
            ResStream.Close()
            ObjHTTPReq.Abort()
            ObjHTTPRes.Close()

        Catch ex As Exception
            Failure = ex
        End Try
        If Caller Is Nothing Then
            Arrive(Response, Failure)
        Else
            Caller.Post(Sub(State) Arrive(Response, Failure), Nothing)
        End If

    End Sub

    Private Sub Arrive(ByVal Response As String, ByVal Failure As Exception)
        If Failure Is Nothing Then
            RaiseEvent Status("Download Complete")
            RaiseEvent DataArrival(Response)
        Else
            Clipboard.SetDataObject(Failure.Message)
            ' Cases match the exact message text, and any other text falls to Case Else. Every
            ' case but the first raises DataArrival with an empty string after the error. The
            ' first raises no event.
            Select Case Failure.Message
                Case "The underlying connection was closed: Unable to connect to the remote server."
                    MsgBox("Connection Unavailable", MsgBoxStyle.Critical)
                Case "The remote server returned an error: (404) Not Found."
                    RaiseEvent ErrorMessage(m_URL & " does not exist")
                    RaiseEvent DataArrival("")
                Case Else
                    RaiseEvent ErrorMessage(Failure.Message)
                    RaiseEvent DataArrival("")

            End Select


        End If

    End Sub

    Public Property ProxyServer() As String
        Get
            Return m_ProxyServer
        End Get
        Set(ByVal value As String)
            m_ProxyServer = value
        End Set
    End Property


    Public Property ProxyPort() As Integer
        Get
            Return m_ProxyPort
        End Get
        Set(ByVal value As Integer)
            m_ProxyPort = value
        End Set
    End Property
    Public Property URL() As String
        Get
            Return m_URL
        End Get
        Set(ByVal value As String)
            m_URL = value
        End Set
    End Property


End Class
End Namespace
