Imports ZendaVia

Public Class GliederungTests

    <Fact>
    Public Sub BKP_Positions_KeepCallOrder_AndDokString_ReadsItsOwnTextBack()
        Dim bkp As New clsBKP
        bkp.Setze_Gliederung("Baukostenplan", "BKP", "de", 2017, 2017)
        ' Codes are added out of order ("2" before "1"), so the assertion below shows the list
        ' keeps call order instead of sorting.
        bkp.Setze_Position("2", "Gebäude", Nothing, Nothing)
        bkp.Setze_Position("1", "Vorbereitungsarbeiten", "Vorbereitung", "Hinweis")
        bkp.Setze_Position("21", "Rohbau 1", Nothing, Nothing)

        Dim copy As New clsBKP
        ' The copy gets its content only through the serialized text, so every assertion on it
        ' checks what DokString writes and reads.
        copy.DokString = bkp.DokString

        Assert.Equal({"2", "1", "21"}, copy.Dok.Body.Position.Select(Function(p) p.Code))
        ' Position(1) comes from the second call, whose fourth argument is read back as
        ' HinweistextKosten.
        Assert.Equal("Hinweis", copy.Dok.Body.Position(1).HinweistextKosten)
        ' The year passed as the Integer 2017 comes back as the string "2017".
        Assert.Equal("2017", copy.Dok.Head.Gliederung.Versionsjahr)
        ' Serializing the copy again gives the same text, so the round trip keeps everything the
        ' string carries.
        Assert.Equal(bkp.DokString, copy.DokString)
    End Sub

    <Fact>
    Public Sub EBKP_Positions_KeepCallOrder_AndDokString_ReadsItsOwnTextBack()
        Dim ebkp As New clsEBKP
        ebkp.Setze_Gliederung("eBKP-H", "eBKP-H", "de", 2020, 2020)
        ebkp.Setze_Position("C", "Konstruktion", Nothing, Nothing, Nothing, Nothing, "m2", "GF", Nothing, Nothing)
        ebkp.Setze_Position("B", "Vorbereitung", "Def", Nothing, Nothing, Nothing, "%", "BK", "m3", "GV")

        Dim copy As New clsEBKP
        copy.DokString = ebkp.DokString

        Assert.Equal({"C", "B"}, copy.Dok.Body.Position.Select(Function(p) p.Code))
        ' Position(1) is "B", whose tenth argument "GV" is read back as Bezugsgrösse_B.
        Assert.Equal("GV", copy.Dok.Body.Position(1).Bezugsgrösse_B)
        Assert.Equal(ebkp.DokString, copy.DokString)
    End Sub

    <Fact>
    Public Sub EBKP_Units_AndReferences_KeepEachCodeOnce_WithItsFirstText()
        Dim ebkp As New clsEBKP
        ebkp.Setze_Mengeneinheit("m2", "Quadratmeter", "MTK")
        ebkp.Setze_Mengeneinheit("%", "Prozent", "P1")
        ' A repeated code is not added again, and the first call's text and UNECE code stay.
        ebkp.Setze_Mengeneinheit("m2", "anders", "XXX")
        ' A unit whose text is Nothing is still added to the list.
        ebkp.Setze_Mengeneinheit("m3", Nothing, "MTQ")
        ebkp.Setze_Bezugsgrösse("GF", "Geschossfläche")
        ebkp.Setze_Bezugsgrösse("%", "Prozent")
        ' A repeated reference code is ignored in the same way, so "GF" keeps "Geschossfläche".
        ebkp.Setze_Bezugsgrösse("GF", "anders")

        Dim units = ebkp.Dok.Head.Mengeneinheiten.Mengeneinheit
        Assert.Equal({"m2", "m3"}, units.Select(Function(u) u.Code))
        Assert.Equal("Quadratmeter", units(0).Text)
        Assert.Equal("MTK", units(0).uneceCode)
        Dim refs = ebkp.Dok.Head.Bezugsgrössen.Bezugsgrösse
        Assert.Equal({"GF", "%"}, refs.Select(Function(r) r.Code))
        Assert.Equal("Geschossfläche", refs(0).Text)
    End Sub

    <Fact>
    Public Sub DokString_OfMalformedText_Throws_AndKeepsTheDocument()
        Dim bkp As New clsBKP
        bkp.Setze_Position("1", "Vorbereitungsarbeiten", Nothing, Nothing)
        ' The text is not closed, so it is not well-formed, and the setter throws
        ' ArgumentException.
        Assert.Throws(Of ArgumentException)(Sub() bkp.DokString = "<LANLAVIK><Head>")
        bkp.Setze_Position("2", "Gebäude", Nothing, Nothing)
        ' The later position is appended to the earlier one, which shows the failed assignment
        ' left the document unchanged.
        Assert.Equal({"1", "2"}, bkp.Dok.Body.Position.Select(Function(p) p.Code))

        Dim ebkp As New clsEBKP
        ebkp.Setze_Gliederung("eBKP-H", "eBKP-H", "de", 2020, 2020)
        ' Well-formed XML with another root element is refused as well.
        Assert.Throws(Of ArgumentException)(Sub() ebkp.DokString = "<Other/>")
        ' The head set before the failed assignment is still there.
        Assert.Equal("2020", ebkp.Dok.Head.Gliederung.Versionsjahr)
    End Sub

End Class
