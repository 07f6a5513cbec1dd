Imports System.Configuration
Imports System.Diagnostics

''' <summary>
''' Starts the LANLAVIK Online stand-in of stubs/ on the port that the test config names and stops
''' it when the tests of its collection are done.
''' </summary>
Public Class StandInFixture
    Implements IDisposable

    Private ReadOnly mStandIn As Process

    Public Sub New()
        ' Mono's settings provider reads only the entry program's config, here the test runner's, so
        ' the stand-in's ZendaVia config, copied as Tests.dll.config, is applied here.
        Dim map As New ExeConfigurationFileMap With {.ExeConfigFilename = GetType(StandInFixture).Assembly.Location & ".config"}
        Dim section = CType(ConfigurationManager.OpenMappedExeConfiguration(map, ConfigurationUserLevel.None).GetSection(
            "applicationSettings/ZendaVia.My.MySettings"), ClientSettingsSection)
        For Each setting As SettingElement In section.Settings
            ZendaVia.My.MySettings.Default(setting.Name) = setting.Value.ValueXml.InnerText
        Next
        Dim port As Integer = New Uri(ZendaVia.My.MySettings.Default.ZendaVia_ch_prinerio_connect_LicenceService17).Port
        Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(StandInFixture).Assembly.Location), "LanlavikOnline.exe")
        mStandIn = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The stand-in writes its first line once it listens.
        mStandIn.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mStandIn.Kill()
        mStandIn.WaitForExit()
    End Sub

End Class

<CollectionDefinition("StandIn")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class
