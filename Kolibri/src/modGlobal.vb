Imports System.Configuration

Module modGlobal

    ''' <summary>
    ''' The address of a file in the licence download area: the base address of the appSettings
    ''' value InternetLicensePath followed by the file's path, e.g. "Demo/Kolibri-Demo-Computer.txt".
    ''' </summary>
    Public Function gInternetLicensePath(Pfad As String) As String
        Return ConfigurationManager.AppSettings("InternetLicensePath") & Pfad
    End Function

End Module
