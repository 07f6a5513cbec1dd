Imports Microsoft.Win32

Module modMyIdentification

    ''' <summary>
    ''' This computer's identifier as GUID text: Windows' MachineGuid, and where the registry
    ''' doesn't hold it (Mono on Linux) /etc/machine-id.
    ''' </summary>
    Public Function GetMyIdentification() As String
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Cryptography")
            Dim machineGuid As Object = If(key Is Nothing, Nothing, key.GetValue("MachineGuid"))
            If machineGuid IsNot Nothing Then Return machineGuid.ToString
        End Using
        Return New Guid(IO.File.ReadAllText("/etc/machine-id").Trim).ToString
    End Function

End Module
