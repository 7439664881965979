#Region "Namespaces"
Imports System.Text
Imports System.Convert
Imports Microsoft.VisualBasic
Imports System.Management
#End Region

Namespace ActivationCode

    ''' <summary>
    ''' Keeps trial and registration state as encrypted registry values. It checks them against the
    ''' activation server's reply, the registration key, the C: volume serial and the machine's MAC
    ''' address.
    ''' </summary>
    Public Class CodeGen

        ''' <summary>
        ''' Each state is saved as CStr of its number before encryption, so Activated is stored as
        ''' "1" and Blocked as "5". CheckStatus reads a missing state as "0", which is NotActivated.
        ''' </summary>
        Public Enum RegistrationState
            NotActivated
            Activated
            Registered
            RegistrationPending
            Expired
            Blocked
        End Enum

        ''' <summary>
        ''' Carries short texts such as "Activated", "Activation Error", "Waiting for E-mail",
        ''' "Registered" and "Registration Failed".
        ''' </summary>
        Public Delegate Sub StatusEventHandler(ByVal StatusMessage As String)

        Public Event Status As StatusEventHandler

        ''' <summary>
        ''' Only starts activation. The result arrives later in ActivationData on the WebFetcher
        ''' worker thread, so Status is raised and message boxes are shown from that thread.
        ''' </summary>
        Public Sub Activate(ByVal Email As String)

            ' ActivationData, SetCheckPoint and CheckStatus all split on this layout: four
            ' "$$"-separated "name#value" segments. The date is today's date only, as yyyy-MM-dd.
            Dim RawData As String = "Email#" & Email & "$$Volume#" & GetVolumeNumber() & "$$MAC Address#" & GetMACAddress() & "$$Date#" & New Date(Today.Year, Today.Month, Today.Day).ToString("yyyy-MM-dd")

            ' The local copy is saved before the request so that ActivationData can compare the
            ' server reply against it.
            SaveSettings(m_ApplicationName, "MSdInt", "ActivationData", (New Crypter(m_Password)).Encrypt(RawData))
            ' The server receives the same text ASCII-encoded and then Base64-encoded, not
            ' encrypted.
            RawData = ToBase64String(ASCIIEncoding.ASCII.GetBytes(RawData))

            Dim MyFetcher As New WebFetcher
            With MyFetcher
                .URL = m_ActivationURL + "?ProductName=" & m_ApplicationName & "&ProductVersion=" & m_ApplicationVersion & "&Data=" & RawData
            End With
            ' Each call makes a new fetcher and handler, so each request reaches ActivationData at
            ' most once.
            AddHandler MyFetcher.DataArrival, AddressOf ActivationData
            MyFetcher.Fetch()

        End Sub

        Private Sub ActivationData(ByVal Data As String)

            Dim tempValue As String
            Dim tempArray As String()

            Dim RawData As String = New Crypter(m_Password).Decrypt(GetSettings(m_ApplicationName, "MSdInt", "ActivationData"))
            Dim TabpageArray As String() = Split(RawData, "$$")


            ' Reduces "Email#a$$Volume#b$$MAC Address#c$$Date#d" to "a#b#c#d#". The server's
            ' decrypted reply is compared against this form.
            For i As Integer = 0 To TabpageArray.Length - 1
                tempArray = Split(TabpageArray(i), "#")
                tempValue += tempArray(1) + "#"
            Next
            ' Drops the trailing "#", giving "a#b#c#d".
            tempValue = tempValue.Substring(0, tempValue.Length - 1)

            Dim MyDecrypter As New Crypter(m_Password)
            Dim tmpValue = MyDecrypter.Decrypt(Data)

            ' An answer that is no activation code (or none, after a failed fetch) is a refusal.
            If tmpValue = "" Then
                If Data <> "" Then MsgBox(Data)
                RaiseEvent Status("Activation Error")
                Exit Sub
            End If

            ' A matching reply means the server confirmed this machine's own data. Either way the
            ' raw reply is stored as ActivationCode, which CheckStatus later decrypts and compares
            ' with the stored data.
            If tempValue = tmpValue Then
                SaveSettings(m_ApplicationName, "MSdInt", "ActivationCode", Data)
                MsgBox("Product Activated", MsgBoxStyle.Information)
            Else
                SaveSettings(m_ApplicationName, "MSdInt", "ActivationCode", Data)

                ' A non-matching reply is taken as the four "#" fields of an earlier activation.
                ' The stored data is rebuilt from them, so the trial keeps counting from that
                ' earlier date. The reply must hold at least four fields.
                TabpageArray = Split(tmpValue, "#")
                RawData = "Email#" & TabpageArray(0) & "$$Volume#" & TabpageArray(1) & "$$MAC Address#" & TabpageArray(2) & "$$Date#" & TabpageArray(3)
                SaveSettings(m_ApplicationName, "MSdInt", "ActivationData", (New Crypter(m_Password)).Encrypt(RawData))
                MsgBox("There is an Existing Trial Activated from this Computer. Resumeing from Previous Date", MsgBoxStyle.Information)
            End If

            ' The state is saved encrypted, so CheckStatus can only read it back with the same
            ' password.
            m_State = RegistrationState.Activated
            SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))

            RaiseEvent Status("Activated")

        End Sub

        ''' <summary>
        ''' Reads the VolumeSerialNumber of drive C: through WMI. The value is stored by Activate
        ''' and compared with field 1 in CheckStatus.
        ''' </summary>
        Private Function GetVolumeNumber() As String
            Dim anInstance As New Management.ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
            Dim SystemVolumeID As Management.PropertyData = anInstance.Properties("VolumeSerialNumber")
            Return SystemVolumeID.Value.ToString()
        End Function

        ''' <summary>
        ''' Returns the MAC address of the first adapter, in WMI's order, whose IPEnabled is true,
        ''' or Nothing when no adapter qualifies.
        ''' </summary>
        Private Function GetMACAddress() As String
            Dim MacAddress As String
            Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                If (CBool(mo("IPEnabled")) = True) Then
                    MacAddress = mo("MacAddress").ToString()
                    Exit For
                End If
            Next
            Return MacAddress
        End Function

        ''' <summary>
        ''' Sends the e-mail to the registration server and keeps locally the exact text that a
        ''' valid key must decrypt to.
        ''' </summary>
        Public Sub InitiateRegister(ByVal Email As String)

            Dim MyCrypter As New Crypter(m_Password)

            ' The format is "Email#<email>Date#<yyyy-MM-dd>" with no "$$" between the parts.
            ' Register and CheckStatus compare against this exact string.
            Dim RawData As String = "Email#" & Email & "Date#" & New Date(Today.Year, Today.Month, Today.Day).ToString("yyyy-MM-dd")


            RawData = System.Convert.ToBase64String(System.Text.ASCIIEncoding.ASCII.GetBytes(RawData))

            ' Stored Base64-encoded but not encrypted. Register and CheckStatus decode it before
            ' comparing.
            SaveSettings(m_ApplicationName, "MSdRgd", "MSdRgdData", RawData)

            Email = System.Convert.ToBase64String(System.Text.ASCIIEncoding.ASCII.GetBytes(Email))

            Dim MyFetcher As New WebFetcher
            With MyFetcher
                .URL = m_RegistrationURL + "?ProductName=" & m_ApplicationName & "&ProductVersion=" & m_ApplicationVersion & "&BaseData=" & Email & "&RegData=" & RawData
            End With

            AddHandler MyFetcher.DataArrival, AddressOf RegistrationData
            MyFetcher.Fetch()

        End Sub

        ''' <summary>
        ''' Runs on the fetcher's worker thread and uses only the last line of the response after
        ''' splitting on line feeds. An empty reply from a failed fetch yields an empty line, which
        ''' falls to the error branch.
        ''' </summary>
        Private Sub RegistrationData(ByVal Data As String)

            Dim PosCode As String()
            PosCode = Split(Data, Chr(10))
            Data = PosCode(PosCode.Length() - 1)
            MsgBox(Data)

            ' Success is recognised only by this phrase appearing somewhere in that last line.
            If Data.IndexOf("E-mail has been sent") >= 0 Then
                m_State = RegistrationState.RegistrationPending
                SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                RaiseEvent Status("Waiting for E-mail")
            Else
                RaiseEvent Status("Activation Error")
            End If

        End Sub

        ''' <summary>
        ''' A blank or all-space key does nothing and raises no event.
        ''' </summary>
        Public Sub Register(ByVal Key As String)
            Key = Key.Trim()
            If Key = "" Then

            Else
                Dim MyCrypter As New Crypter(m_Password)

                Dim tmpSetting As String
                Dim tmpKey As String

                tmpSetting = GetSettings(m_ApplicationName, "MSdRgd", "MSdRgdData")
                tmpSetting = System.Text.ASCIIEncoding.ASCII.GetString(System.Convert.FromBase64String(tmpSetting))
                ' A valid key is the InitiateRegister text encrypted with the same password.
                ' Because Encrypt uses random bytes, many different keys can decrypt to that same
                ' text.
                tmpKey = MyCrypter.Decrypt(Key)

                If StrComp(tmpSetting, tmpKey) = 0 Then
                    m_State = RegistrationState.Registered
                    SaveSettings(m_ApplicationName, "MSdInt", "State", MyCrypter.Encrypt(CStr(m_State)))
                    ' The key itself is kept, not its decrypted text, so CheckStatus decrypts it
                    ' again on every check.
                    SaveSettings(m_ApplicationName, "MSdRgd", "MSdRgdCode", Key)
                    MsgBox("Registered !", MsgBoxStyle.Information)
                    RaiseEvent Status("Registered")
                Else
                    MsgBox("Invalid Registration Code !", MsgBoxStyle.Information)
                    RaiseEvent Status("Registration Failed")
                End If
            End If
        End Sub

        ''' <summary>
        ''' Records the time of last use as a fifth "$$LastUsed#&lt;Now&gt;" segment of
        ''' ActivationData. It stops the program when that stored time is later than the current
        ''' clock, and does nothing before activation data exists.
        ''' </summary>
        Public Function SetCheckPoint()

            Dim MyCrypter As New Crypter(m_Password)

            Dim tmpSetting As String, tmpArray, tmpArray2 As String()

            tmpSetting = GetSettings(m_ApplicationName, "MSdInt", "ActivationData")

            If Not tmpSetting.Trim() = "" Then
                tmpSetting = MyCrypter.Decrypt(tmpSetting)

                tmpArray = Split(tmpSetting, "$$")

                ' Four segments means no LastUsed entry exists yet, so one is appended.
                If tmpArray.Length <= 4 Then
                    tmpSetting += "$$LastUsed#" & Now()
                    SaveSettings(m_ApplicationName, "MSdInt", "ActivationData", MyCrypter.Encrypt(tmpSetting))
                Else
                    tmpArray2 = Split(tmpArray(4), "#")
                    ' Now() was turned into text with the current culture, and DateTime.Parse also
                    ' reads with the current culture.
                    Dim LastDate As Date = DateTime.Parse(tmpArray2(1))
                    ' A stored time later than now means the clock was set back since the last
                    ' run.
                    If (LastDate > Now()) Then
                        m_State = RegistrationState.Blocked
                        SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                        MsgBox("Protection Tampered! Trial Expired", MsgBoxStyle.Critical)
                        ' Application.Exit asks the message loops to close; it does not stop this
                        ' method from returning.
                        Application.Exit()
                    Else
                        ' Only the fifth segment is replaced; any later segments survive the Join.
                        tmpArray(4) = "LastUsed#" & Now()
                        tmpSetting = Join(tmpArray, "$$")
                        SaveSettings(m_ApplicationName, "MSdInt", "ActivationData", MyCrypter.Encrypt(tmpSetting))
                    End If
                End If
                tmpSetting = tmpSetting.Substring(0, tmpSetting.Length - 1)
            End If

        End Function

        ''' <summary>
        ''' Runs SetCheckPoint first, then decides the state from the registry and returns a text
        ''' for display. It may also change the stored state to Blocked or Expired.
        ''' </summary>
        Public Function CheckStatus() As String

            Dim MyCrypter As New Crypter(m_Password)
            Dim tmpState As Object = GetSettings(m_ApplicationName, "MSdInt", "State", "0")
            Dim tmpSetting As String
            Dim tmpString As String
            Dim tmpArray, tmpArray2 As String()

            Dim MyDate As Date

            SetCheckPoint()

            If Not tmpState = "0" Then
                tmpState = (New Crypter(m_Password)).Decrypt(tmpState)
            End If
            ' The decrypted text, such as "1", is converted to the enum by late binding.
            m_State = tmpState

            If m_State = RegistrationState.NotActivated Then
                Return "Not Activated"
            ElseIf m_State = RegistrationState.Blocked Then
                MsgBox("Protection Tampered! Trial Expired", MsgBoxStyle.Critical)
                Application.Exit()
            ElseIf m_State = RegistrationState.Activated Then
                tmpSetting = MyCrypter.Decrypt(GetSettings(m_ApplicationName, "MSdInt", "ActivationData"))
                tmpArray = Split(tmpSetting, "$$")

                tmpSetting = ""

                ' Only the first four segments count here, so the LastUsed segment that
                ' SetCheckPoint adds is ignored.
                For x As Integer = 0 To 3
                    tmpArray2 = Split(tmpArray(x), "#")
                    tmpSetting += tmpArray2(1) & "#"
                Next
                tmpSetting = tmpSetting.Substring(0, tmpSetting.Length - 1)

                tmpString = MyCrypter.Decrypt(GetSettings(m_ApplicationName, "MSdInt", "ActivationCode"))

                ' The stored data must match the decrypted activation code saved from the server.
                ' Changing the stored data without a matching code blocks the product.
                If Not StrComp(tmpSetting, tmpString) = 0 Then
                    m_State = RegistrationState.Blocked
                    SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                    Return "Product Blocked!"
                End If

                tmpArray = Split(tmpSetting, "#")

                ' Field 1 is the volume serial, field 2 the MAC address and field 3 the start
                ' date.
                If Not GetVolumeNumber() = tmpArray(1) Then
                    m_State = RegistrationState.Blocked
                    SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                    Return "Product Blocked!"
                End If

                If Not GetMACAddress() = tmpArray(2) Then
                    m_State = RegistrationState.Blocked
                    SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                    Return "Product Blocked!"
                End If

                MyDate = DateTime.Parse(tmpArray(3))
                ' With a 30-day limit, the last allowed day is the start date plus 29. On the
                ' start date 29 days are reported left, on the last day 0, and on the day after it
                ' expires.
                MyDate = DateAdd(DateInterval.Day, m_LimitDays - 1, MyDate)

                If MyDate < Today Then
                    m_State = RegistrationState.Expired
                    SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                    Return "Trial Expired!"
                ElseIf Today < DateTime.Parse(tmpArray(3)) Then
                    m_State = RegistrationState.Expired
                    SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                    Return "Product Blocked!"
                Else
                    Return DateDiff(DateInterval.Day, Today, MyDate).ToString() & " day(s) left"
                End If

            ElseIf m_State = RegistrationState.Registered Then
                Dim tmpKey As String
                ' Repeats the check Register made: the decoded InitiateRegister text must equal
                ' the decrypted stored key.
                tmpSetting = System.Text.ASCIIEncoding.ASCII.GetString(System.Convert.FromBase64String(GetSettings(m_ApplicationName, "MSdRgd", "MSdRgdData")))
                tmpKey = GetSettings(m_ApplicationName, "MSdRgd", "MSdRgdCode")
                tmpKey = MyCrypter.Decrypt(tmpKey)

                If Not StrComp(tmpSetting, tmpKey) = 0 Then
                    m_State = RegistrationState.Blocked
                    SaveSettings(m_ApplicationName, "MSdInt", "State", (New Crypter(m_Password)).Encrypt(CStr(m_State)))
                    Return "Invalid Registration Code. Blocked"
                Else
                    Return "Loading..."
                End If
            ElseIf m_State = RegistrationState.Expired Then
                Return "Trial Expired!"
            ElseIf m_State = RegistrationState.RegistrationPending Then
                Return "Enter Key"
            End If

        End Function

        ''' <summary>
        ''' Writes one value under RegistryHandler's HKEY_LOCALE_MACHINE root. The key path is built
        ''' from the length of AppName, not its text: an 8-character name gives "...Sps8Data". Any
        ''' two names of equal length therefore share one key.
        ''' </summary>
        Private Sub SaveSettings(ByVal AppName As String, ByVal Section As String, ByVal Key As String, ByVal Setting As String)

            Dim m_Registry As New RegistryHandler
            With m_Registry
                Dim MainKey As String = "SYSTEM\Setup\AllowStart\SamSs\Sps" & AppName.Length & "Data"
                With m_Registry
                    ' The main key and the section subkey are created when missing, so the first
                    ' save to any section needs no setup.
                    If .DoesKeyExist(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey) = False Then
                        .CreateKey(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey)
                    End If
                    If .DoesKeyExist(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey & "\" & Section) = False Then
                        .CreateKey(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey & "\" & Section)
                    End If
                    .CreateValue(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey & "\" & Section, Key, Setting)
                End With
            End With
            m_Registry = Nothing

        End Sub

        ''' <summary>
        ''' Returns DefaultValue when the main key or the section subkey is missing. Otherwise it
        ''' returns whatever QueryValue gives, with the same default.
        ''' </summary>
        Private Function GetSettings(ByVal AppName As String, ByVal Section As String, ByVal Key As String, Optional ByVal DefaultValue As String = "") As String

            Dim m_Registry As New RegistryHandler
            With m_Registry
                Dim MainKey As String = "SYSTEM\Setup\AllowStart\SamSs\Sps" & AppName.Length & "Data"
                With m_Registry
                    If .DoesKeyExist(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey) = False Then
                        Return DefaultValue
                    End If
                    If .DoesKeyExist(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey & "\" & Section) = False Then
                        Return DefaultValue
                    End If
                    Return .QueryValue(RegistryHandler.ERegistryPossibleRoots.HKEY_LOCALE_MACHINE, MainKey & "\" & Section, Key, DefaultValue)
                End With
            End With

        End Function

        ''' <summary>
        ''' Its length selects the registry key, and its text is sent as ProductName.
        ''' </summary>
        Private m_ApplicationName As String
        Public Property ApplicationName() As String
            Get
                Return m_ApplicationName
            End Get
            Set(ByVal Value As String)
                m_ApplicationName = Value
            End Set
        End Property

        Private m_ApplicationVersion As String
        Public Property ApplicationVersion() As String
            Get
                Return m_ApplicationVersion
            End Get
            Set(ByVal Value As String)
                m_ApplicationVersion = Value
            End Set
        End Property

        Private m_State As RegistrationState
        Public Property State() As RegistrationState
            Get
                Return m_State
            End Get
            Set(ByVal Value As RegistrationState)
                m_State = Value
            End Set
        End Property

        Private m_ActivationURL As String
        Public Property ActivationURL() As String
            Get
                Return m_ActivationURL
            End Get
            Set(ByVal Value As String)
                m_ActivationURL = Value
            End Set
        End Property

        Private m_RegistrationURL As String
        Public Property RegistrationURL() As String
            Get
                Return m_RegistrationURL
            End Get
            Set(ByVal Value As String)
                m_RegistrationURL = Value
            End Set
        End Property

        ''' <summary>
        ''' Trial length in days, counted from the activation date in CheckStatus.
        ''' </summary>
        Private m_LimitDays As Integer = 30
        Public Property TrialLimit() As Integer
            Get
                Return m_LimitDays
            End Get
            Set(ByVal Value As Integer)
                m_LimitDays = Value
            End Set
        End Property

        ''' <summary>
        ''' Key for every Crypter in this class. A different password cannot read the stored state,
        ''' data or codes.
        ''' </summary>
        Private m_Password As String

        ''' <summary>
        ''' New instances start as NotActivated until CheckStatus reads the stored state.
        ''' </summary>
        Public Sub New(ByVal Password As String)
            m_Password = Password
            m_State = RegistrationState.NotActivated
        End Sub

    End Class

End Namespace
