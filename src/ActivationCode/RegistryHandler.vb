Imports Microsoft.Win32

Namespace ActivationCode

    ''' <summary>
    ''' Keeps CodeGen's settings in the registry: keys are paths below one of the roots, values are
    ''' strings.
    ''' </summary>
    Public Class RegistryHandler

        ''' <summary>
        ''' Reads and writes string values under registry keys, mapping the enum to a base hive on
        ''' every call. Each method opens its own subkey handle and disposes it before returning, so
        ''' no handle is shared between calls. CreateKey must run before CreateValue, which opens an
        ''' existing key for writing rather than creating it.
        ''' </summary>
        Public Enum ERegistryPossibleRoots
            HKEY_CLASSES_ROOT
            HKEY_CURRENT_USER
            HKEY_LOCALE_MACHINE
            HKEY_USERS
        End Enum

        Private Function GetRoot(ByVal Root As ERegistryPossibleRoots) As RegistryKey
            Select Case Root
                Case ERegistryPossibleRoots.HKEY_CLASSES_ROOT
                    Return Registry.ClassesRoot
                Case ERegistryPossibleRoots.HKEY_CURRENT_USER
                    Return Registry.CurrentUser
                Case ERegistryPossibleRoots.HKEY_USERS
                    Return Registry.Users
                ' HKEY_LOCALE_MACHINE and any value outside the enum both land here, on
                ' LocalMachine.
                Case Else
                    Return Registry.LocalMachine
            End Select
        End Function

        Public Function DoesKeyExist(ByVal Root As ERegistryPossibleRoots, ByVal Key As String) As Boolean
            Using SubKey As RegistryKey = GetRoot(Root).OpenSubKey(Key)
                Return SubKey IsNot Nothing
            End Using
        End Function

        Public Sub CreateKey(ByVal Root As ERegistryPossibleRoots, ByVal Key As String)
            ' CreateSubKey also opens a key that already exists, and the returned handle is closed
            ' at once.
            GetRoot(Root).CreateSubKey(Key).Close()
        End Sub

        Public Sub CreateValue(ByVal Root As ERegistryPossibleRoots, ByVal Key As String, ByVal Name As String, ByVal Value As String)
            Using SubKey As RegistryKey = GetRoot(Root).OpenSubKey(Key, True)
                SubKey.SetValue(Name, Value)
            End Using
        End Sub

        Public Function QueryValue(ByVal Root As ERegistryPossibleRoots, ByVal Key As String, ByVal Name As String, Optional ByVal DefaultValue As String = "") As String
            Using SubKey As RegistryKey = GetRoot(Root).OpenSubKey(Key)
                ' When Name is absent, GetValue returns DefaultValue, so a missing value yields an
                ' empty string by default.
                Return CStr(SubKey.GetValue(Name, DefaultValue))
            End Using
        End Function

    End Class

End Namespace
