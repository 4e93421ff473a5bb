Public Class RegistrySettings
    Public DataKey As String

    Public Sub Load()

        ' Open the registry key before retrieving settings.
        Dim regkey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\TelteLix\Settings")

        ' A missing value reads as an empty string; CreateSubKey creates the key when absent.
        DataKey = regkey.GetValue("DataKey", "")

    End Sub

    Public Sub Save()

        Dim regkey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\TelteLix\Settings")
        regkey.SetValue("DataKey", DataKey)

    End Sub

End Class
