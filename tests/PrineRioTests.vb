Imports System.Reflection
Imports ZendaVia

''' <summary>
''' In the same collection as the fixture, so the service calls go to the URL from the settings it
''' applies.
''' </summary>
<Collection("StandIn")>
Public Class PrineRioTests

    ''' <summary>
    ''' The licence stand-in never registers a workstation, so the state behind the licence check
    ''' is set here, as a successful registration would leave it.
    ''' </summary>
    Private Shared Function Registered() As clsPrineRio
        Dim prineRio As New clsPrineRio
        ' GetField returns Nothing if a field is renamed, and SetValue then throws, so these names
        ' must follow the class.
        For Each name As String In {"mLUI", "mSignature"}
            ' Non-empty values such as "test mLUI" are enough for the login check used below.
            GetType(clsPrineRio).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(prineRio, "test " & name)
        Next
        ' The global gDataDir gets a new empty folder on each call, so each test reads and counts
        ' only its own downloads.
        gDataDir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Return prineRio
    End Function

    Private Shared Function ReadBack(fileName As String) As String
        Dim content As String = Nothing
        ' The read is asserted to succeed, so a missing or unreadable file fails the test here
        ' instead of returning Nothing.
        Assert.True(New clsSpeicherung().ReadFile(IO.Path.Combine(gDataDir, fileName), content))
        Return content
    End Function

    <Fact>
    Public Sub CustomerRegister_IsRefused_AndUnregisterFails()
        Dim prineRio As New clsPrineRio
        Assert.False(prineRio.Customer_Register("4711", "0815"))
        Assert.Equal("Fehler Lizenzierung LANLAVIK-Online", prineRio.ErrorTitel)
        ' The error text repeats both arguments given to Customer_Register.
        Assert.Contains("4711", prineRio.ErrorText)
        Assert.Contains("0815", prineRio.ErrorText)
        Assert.False(prineRio.Customer_Unregister("4711", "0815"))
    End Sub

    <Fact>
    Public Sub WithoutRegistration_LoginFails()
        Dim prineRio As New clsPrineRio
        ' Without the two fields set, the list call returns Nothing and leaves the login error
        ' title.
        Assert.Null(prineRio.BKPVersionen())
        Assert.Equal("Fehler beim Login (LUI/SIG)", prineRio.ErrorTitel)
        Assert.False(prineRio.BKP_Downloaden("de", 2012))
    End Sub

    <Fact>
    Public Sub Registered_ListsTheSampleVersions()
        Dim prineRio As clsPrineRio = Registered()
        Assert.Equal({2012, 2017}, prineRio.BKPVersionen())
        ' The flag picks between two lists: False gives 2020 and True gives 2019.
        Assert.Equal({2020}, prineRio.EBKPVersionen(False))
        Assert.Equal({2019}, prineRio.EBKPVersionen(True))
    End Sub

    <Fact>
    Public Sub BKP_Downloaden_SavesThePositionsInTreeOrder()
        ' The result goes under gDataDir as BKP_<language>_<year>.crbfile, the name read back
        ' below.
        Assert.True(Registered().BKP_Downloaden("de", 2017))

        Dim bkp As New clsBKP With {.DokString = ReadBack("BKP_de_2017.crbfile")}
        ' Tree order puts each parent before its children, e.g. 2, 21, 211, then 22, then 5.
        Assert.Equal({"2", "21", "211", "22", "5"}, bkp.Dok.Body.Position.Select(Function(p) p.Code))
        Assert.Equal("Gebäudekosten", bkp.Dok.Body.Position(0).Suchtitel)
        Assert.Equal("Baukostenplan 2017", bkp.Dok.Head.Gliederung.Titel)
    End Sub

    <Fact>
    Public Sub EBKP_Downloaden_SkipsNodes_AndListsUnitsAndReferencesOnce()
        Dim prineRio As clsPrineRio = Registered()
        Assert.True(prineRio.EBKP_Downloaden("de", 2020, 51))
        ' The 2020 call with 51 is read back below as eBKP-H and the 2019 call with 52 as eBKP-T.
        Assert.True(prineRio.EBKP_Downloaden("de", 2019, 52))

        Dim hochbau As New clsEBKP With {.DokString = ReadBack("eBKP-H_de_2020.crbfile")}
        Assert.Equal({"B", "B06", "C", "C02"}, hochbau.Dok.Body.Position.Select(Function(p) p.Code))
        Assert.Equal({"m2", "m3"}, hochbau.Dok.Head.Mengeneinheiten.Mengeneinheit.Select(Function(u) u.Code))
        ' Each reference code appears once, in order of first appearance.
        Assert.Equal({"BK", "GSF", "GF", "GV"}, hochbau.Dok.Head.Bezugsgrössen.Bezugsgrösse.Select(Function(r) r.Code))
        ' Position(2) is "C", which carries "GV" as its second reference.
        Assert.Equal("GV", hochbau.Dok.Body.Position(2).Bezugsgrösse_B)

        Dim tiefbau As New clsEBKP With {.DokString = ReadBack("eBKP-T_de_2019.crbfile")}
        Assert.Equal({"L", "L01"}, tiefbau.Dok.Body.Position.Select(Function(p) p.Code))
        Assert.Equal("eBKP-T", tiefbau.Dok.Head.Gliederung.Abkürzung)
    End Sub

    <Fact>
    Public Sub Downloaden_OfAnUnknownLanguage_OrAMissingVersion_IsFalse()
        Dim prineRio As clsPrineRio = Registered()
        ' "DE" fails while "de" works elsewhere, so the language code is matched case-sensitively.
        Assert.False(prineRio.BKP_Downloaden("DE", 2017))
        Assert.False(prineRio.EBKP_Downloaden("xx", 2020, 51))
        Assert.False(prineRio.BKP_Downloaden("de", 2013))
        Assert.False(prineRio.EBKP_Downloaden("fr", 2020, 51))
        ' No file is written for any failed download.
        Assert.Empty(IO.Directory.GetFiles(gDataDir))
    End Sub

End Class
