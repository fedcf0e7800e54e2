Imports Microsoft.Win32

Module Module_Registry


    Public Function ReadRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal DefaultValue As Object) As Object

        Try
            ReadRegKey = Registry.CurrentUser.CreateSubKey(KeyString).GetValue(KeyName)


            If ReadRegKey Is Nothing Then
                Registry.CurrentUser.CreateSubKey(KeyString).SetValue(KeyName, DefaultValue)
                ReadRegKey = DefaultValue
            End If

            Registry.CurrentUser.Close()
        Catch
            ReadRegKey = DefaultValue
        End Try

    End Function


    Public Function WriteRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal KeyValue As Object) As Boolean

        Try
            Registry.CurrentUser.CreateSubKey(KeyString).SetValue(KeyName, KeyValue)
            Registry.CurrentUser.Close()

            WriteRegKey = True
        Catch
            WriteRegKey = False

        End Try

    End Function


    Public Function DeleteRegKey(ByVal KeyString As String, ByVal KeyName As String) As Boolean

        Try
            Registry.CurrentUser.OpenSubKey(KeyString, True).DeleteValue(KeyName)
            Registry.CurrentUser.Close()

            DeleteRegKey = True
        Catch
            DeleteRegKey = False

        End Try
    End Function



End Module
