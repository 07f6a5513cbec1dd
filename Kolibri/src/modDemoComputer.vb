Module modDemoComputer

    ''' <summary>
    ''' Returns True only when an entry in the downloaded list equals this computer's identifier,
    ''' ignoring case.
    ''' </summary>
    Public Function IstDemoComputer() As Boolean
        Try
            '===============================
            ' (1) Prüfen, ob ich es bin
            '===============================
            Dim me_id As String = modMyIdentification.GetMyIdentification()

            '===============================
            ' (2) aktuelle IDs aus dem Netz
            '===============================
            Dim jetztDemoID As String

            Using WC As New Net.WebClient
#Disable Warning SYSLIB0014 ' Typ oder Element ist veraltet.
                jetztDemoID = WC.DownloadString(gInternetLicensePath("Demo/Kolibri-Demo-Computer.txt"))
#Enable Warning SYSLIB0014 ' Typ oder Element ist veraltet.
            End Using

            ' Entries are split on CRLF only, so the list must use CRLF line breaks.
            Dim lin = Split(jetztDemoID, vbCrLf)

            For Each item In lin

                If String.IsNullOrWhiteSpace(item) Then Continue For

                Dim l = item.Trim
                ' wenn es eine Kommentarzeile ist, ignorieren
                ' Kommentar auch später in der Zeile:   045DF321-... ' Kommentar
                Dim k As Integer = l.IndexOf("'")
                If k >= 0 Then
                    l = l.Substring(0, k)
                    l = l.Trim

                End If
                ' A line that held only a comment is empty after cutting and is skipped.
                If String.IsNullOrEmpty(l) Then Continue For

                ' im Vergleich auch ohne Berücksichtigung der Groß / Kleinschreibung
                If String.Compare(l, me_id, True) = 0 Then
                    ' gefunden
                    Return True
                End If
            Next
            ' nicht gefunden
            Return False

        Catch ex As Exception
            ' Any failure, including the download, counts as not a demo computer.
            Return False
        End Try
    End Function

End Module
