#Region "Namespaces"
Imports System.Convert
Imports Microsoft.VisualBasic
Imports System.Net
Imports System.IO
Imports System.Threading
#End Region

Namespace ActivationCode

    ''' <summary>
    ''' Downloads one URL with a GET on a background thread and hands the whole response body to
    ''' DataArrival on that same thread.
    ''' </summary>
    Public Class WebFetcher

        Public Delegate Sub DataArrivalEventHandler(ByVal Data As String)
        Public Delegate Sub StatusEventHandler(ByVal Message As String)
        Public Delegate Sub ErrorMessageEventHandler(ByVal Message As String)

        Public Event DataArrival As DataArrivalEventHandler

        Public Event Status As StatusEventHandler

        Public Event ErrorMessage As ErrorMessageEventHandler

        Private m_ProxyServer As String
        Public Property ProxyServer() As String
            Get
                Return m_ProxyServer
            End Get
            Set(ByVal Value As String)
                m_ProxyServer = Value
            End Set
        End Property

        Private m_ProxyPort As Integer
        Public Property ProxyPort() As Integer
            Get
                Return m_ProxyPort
            End Get
            Set(ByVal Value As Integer)
                m_ProxyPort = Value
            End Set
        End Property

        Private m_URL As String
        Public Property URL() As String
            Get
                Return m_URL
            End Get
            Set(ByVal Value As String)
                m_URL = Value
            End Set
        End Property

        Public Sub Fetch()
            If m_URL = "" Then
                RaiseEvent ErrorMessage("URL Cannot be blank")
                Exit Sub
            End If

            If Not m_URL.Substring(0, 4) = "http" Then
                m_URL = "http://" + m_URL
            End If

            ObjThread = New Thread(New ThreadStart(AddressOf Me.Start))
            ' A background thread does not keep the process alive, so a fetch still running when
            ' the program ends is dropped.
            ObjThread.IsBackground = True
            ObjThread.ApartmentState = ApartmentState.STA
            ObjThread.Start()

        End Sub

        Private ObjThread As Thread
        Private Sub Start()
            Try
                Dim hwr As HttpWebRequest = CType(WebRequest.Create(m_URL), HttpWebRequest)

                ' A proxy is set only when a server or a nonzero port was given. An unset
                ' ProxyServer compares equal to "" here.
                If Not (ProxyServer = "" And ProxyPort = 0) Then
                    Dim proxyObject As New WebProxy(m_ProxyServer, m_ProxyPort)
                    proxyObject.BypassProxyOnLocal = True
                    hwr.Proxy = proxyObject
                Else
                    Dim DefaultProxy As WebProxy = WebProxy.GetDefaultProxy()
                End If

                hwr.Method = "GET"
                hwr.ContentType = "text/html"
                hwr.KeepAlive = False
                hwr.Referer = m_URL
                hwr.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0b; Windows NT 6.0)"

                Dim hwrs As HttpWebResponse = CType(hwr.GetResponse(), HttpWebResponse)

                Dim StmRd As New StreamReader(hwrs.GetResponseStream())
                Dim RawCode As String = StmRd.ReadToEnd()
                StmRd.Close()
                hwr.Abort()
                hwrs.Close()
                hwr = Nothing
                hwrs = Nothing

                ' Raised on the worker thread, so handlers that touch forms must marshal to the UI
                ' thread.
                RaiseEvent DataArrival(RawCode)

            Catch e As Exception
                Clipboard.SetDataObject(e.Message)
                Dim str As String = e.Message

                ' For this exact message no DataArrival is raised, so the caller gets no reply.
                ' Every other error raises DataArrival with an empty string, which CodeGen treats
                ' as a refusal.
                If str = "The underlying connection was closed: Unable to connect to the remote server." Then
                    MsgBox("Connection Unavailable", MsgBoxStyle.Critical)
                Else
                    MsgBox(e.Message)
                    RaiseEvent DataArrival("")
                End If

            End Try

        End Sub

    End Class

End Namespace
