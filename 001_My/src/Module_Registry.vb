Imports Microsoft.Win32

Module Module_Registry


    ''' <summary>
    ''' CreateSubKey creates the key under HKEY_CURRENT_USER if it is missing; a missing value is
    ''' written with DefaultValue and returned, and any exception also returns DefaultValue.
    ''' </summary>
    Public Function ReadRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal DefaultValue As Object) As Object

        Try
            Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(KeyString)
            ReadRegKey = SubKey.GetValue(KeyName)


            If ReadRegKey Is Nothing Then
                SubKey.SetValue(KeyName, DefaultValue)
                ReadRegKey = DefaultValue
            End If

            SubKey.Close()
            Registry.CurrentUser.Close()
        Catch
            ReadRegKey = DefaultValue
        End Try

    End Function


    ''' <summary>
    ''' Creates the key if needed; returns True on success and False on any exception.
    ''' </summary>
    Public Function WriteRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal KeyValue As Object) As Boolean

        Try
            Dim SubKey As RegistryKey = Registry.CurrentUser.CreateSubKey(KeyString)
            SubKey.SetValue(KeyName, KeyValue)
            SubKey.Close()
            Registry.CurrentUser.Close()

            WriteRegKey = True
        Catch
            WriteRegKey = False

        End Try

    End Function


    ''' <summary>
    ''' Returns False when the key or the value is missing, because OpenSubKey then returns Nothing
    ''' and DeleteValue throws on a name that is not there.
    ''' </summary>
    Public Function DeleteRegKey(ByVal KeyString As String, ByVal KeyName As String) As Boolean

        Try
            Dim SubKey As RegistryKey = Registry.CurrentUser.OpenSubKey(KeyString, True)
            SubKey.DeleteValue(KeyName)
            SubKey.Close()
            Registry.CurrentUser.Close()

            DeleteRegKey = True
        Catch
            DeleteRegKey = False

        End Try
    End Function



End Module
