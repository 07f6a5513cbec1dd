Imports System.Diagnostics

''' <summary>
''' The collection attribute puts these tests into the collection whose fixture, StandInFixture,
''' starts one server process for all of them, so they share it and do not run in parallel with the
''' other tests of that collection.
''' </summary>
<Collection("StandIn")>
Public Class DemoComputerTests

    ''' <summary>
    ''' Runs Kolibri's own start, which asks IstDemoComputer, from a folder of the test's whose
    ''' config names baseAddress as the licence download area.
    ''' </summary>
    Private Shared Function IstDemoComputer(baseAddress As String) As Boolean
        ' Each call gets its own random temporary folder, so the config written next belongs to
        ' this run only.
        Dim exe As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName, "Kolibri.exe")
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DemoComputerTests).Assembly.Location), "Kolibri.exe"), exe)
        ' baseAddress goes into the attribute unescaped, so it must hold no double quote or
        ' ampersand, or the config is not well-formed XML.
        IO.File.WriteAllText(exe & ".config", "<configuration><appSettings><add key=""InternetLicensePath"" value=""" &
                                              baseAddress & """ /></appSettings></configuration>")
        ' The quoted path keeps spaces in the temporary path intact, and UseShellExecute must be
        ' False for standard output to be redirected.
        Using kolibri As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {
                .UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reading all output before WaitForExit keeps the child from blocking on a full pipe
            ' while the test waits for it to exit.
            Dim answer As String = kolibri.StandardOutput.ReadToEnd()
            kolibri.WaitForExit()
            ' Only the printed phrase decides the result; the exit code is not looked at.
            Return answer.Contains("ist ein Demo-Computer")
        End Using
    End Function

    ''' <summary>Writes the list into a folder of its own and returns that folder as a file:// URL.</summary>
    Private Shared Function DownloadArea(ParamArray lines() As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Demo"))
        ' Lines are joined with CRLF and get no line break after the last one, so the list file
        ' sits at Demo/Kolibri-Demo-Computer.txt below the returned base.
        IO.File.WriteAllText(IO.Path.Combine(folder, "Demo", "Kolibri-Demo-Computer.txt"), String.Join(vbCrLf, lines))
        Return New Uri(folder & "/").AbsoluteUri
    End Function

    <Fact>
    Public Sub ListedComputer_InOtherLetterCase_WithComments_IsDemoComputer()
        Dim myId As String = Kolibri.modMyIdentification.GetMyIdentification()
        ' If the id is already all upper case it is lowered, otherwise raised, e.g. "ab1" becomes
        ' "AB1"; an id without letters stays the same.
        Dim otherCase As String = If(myId = myId.ToUpper, myId.ToLower, myId.ToUpper)
        ' The list mixes a comment line, the id padded with spaces and followed by a comment, an
        ' empty line and an unrelated entry.
        Assert.True(IstDemoComputer(DownloadArea("' Demo-Computer der Messe", "  " & otherCase & "  ' Stand 3", "", "11111111-2222-3333-4444-555555555555")))
    End Sub

    <Fact>
    Public Sub ComputerNotListed_OrOnlyInAComment_IsNoDemoComputer()
        Dim myId As String = Kolibri.modMyIdentification.GetMyIdentification()
        ' The id appears only after a comment mark, and once with "0" appended; the test expects
        ' neither to count as a match.
        Assert.False(IstDemoComputer(DownloadArea("' " & myId, myId & "0", "11111111-2222-3333-4444-555555555555")))
    End Sub

    <Fact>
    Public Sub RefusedDownload_IsNoDemoComputer()
        Dim standIn As New Uri(ZendaVia.My.MySettings.Default.ZendaVia_ch_prinerio_connect_LicenceService17)
        ' Resolving "/" against the configured service URL keeps its scheme, host and port, and
        ' the test expects the server there to refuse the download.
        Assert.False(IstDemoComputer(New Uri(standIn, "/").AbsoluteUri))
    End Sub

End Class
