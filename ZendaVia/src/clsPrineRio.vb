' Talks to a remote web service to register a workstation licence and to download BKP and eBKP
' classifications, then stores each download as a local file. Customer_Register obtains an unlock
' info and a signature, which every later login uses. Each download method checks mIstOK, logs in
' with p_Connect, makes one request and logs out with p_Disconnect, and only then converts the
' result. eBKP nodes are walked recursively into a clsEBKP document, and its XML is written under
' gDataDir by clsSpeicherung.SaveFile. Registration and login failures leave a message in
' mErrorTitle and mErrorText; other download failures show only as Nothing or False.
Option Strict On
Option Explicit On
Option Infer Off

Imports ZendaVia.ch.prinerio


Public Class clsPrineRio

#Region "Variable"

    'Für die Kommunikation mit dem WebService
    Private mLANLAVIKLicence As ch.prinerio.connect.LicenceService17
    ''' <summary>
    ''' New gives this proxy a cookie container, so cookies returned by login are sent with the
    ''' later request and logout on the same instance.
    ''' </summary>
    Private mLANLAVIKFiles As ch.prinerio.crbpartner.PartnerService17

    'Customer-ID und Licence-ID (für Registrierung)
    Private mCustomerID As String = Nothing
    ''' <summary>
    ''' The customer and licence IDs are stored only after a successful Customer_Register and are
    ''' cleared by Customer_Unregister. The fixed workstation ID below is sent on both calls.
    ''' </summary>
    Private mLicenceID As String = Nothing
    'Workstation-ID
    Private mWorkstationID As String = "CRBDL"

    'Fehleranzeige
    Private mErrorTitle As String
    ''' <summary>
    ''' Set by Customer_Register, Customer_Unregister and p_Connect, and read through ErrorTitel and
    ''' ErrorText. The download methods do not set them when their request itself fails.
    ''' </summary>
    Private mErrorText As String

    'Lizenzierung (LUI/SIG)
    Private mLUI As String
    ''' <summary>
    ''' Both are passed to getLicenceUnlockInfo in Customer_Register, and p_Connect then logs in
    ''' with whatever they hold. They are Nothing before registration and after a rejected one.
    ''' </summary>
    Private mSignature As String

    'Status
    Private mIstOK As Boolean


#End Region

#Region "Properties"

    Public ReadOnly Property ErrorTitel() As String
        Get
            Return Me.mErrorTitle
        End Get
    End Property
    Public ReadOnly Property ErrorText() As String
        Get
            Return Me.mErrorText
        End Get
    End Property

#End Region

#Region "Initialize"

    ''' <summary>
    ''' mIstOK ends True as soon as both proxies exist, even before any registration. If
    ''' construction throws, both proxies are Nothing and mIstOK is False, so the download methods
    ''' return at once.
    ''' </summary>
    Public Sub New()
        Try
            Me.mLANLAVIKLicence = New ZendaVia.ch.prinerio.connect.LicenceService17
            'mit Cookie-Container
            Me.mLANLAVIKFiles = New ZendaVia.ch.prinerio.crbpartner.PartnerService17
            Me.mLANLAVIKFiles.CookieContainer = New System.Net.CookieContainer
            ' Only the files proxy, which carries the downloads, gets this long timeout; the
            ' licence proxy keeps its default.
            Me.mLANLAVIKFiles.Timeout = 3000000
            Me.mIstOK = True
        Catch ex As Exception
            Me.mLANLAVIKLicence = Nothing
            Me.mLANLAVIKFiles = Nothing
            Me.mIstOK = False
        End Try
    End Sub

#End Region

#Region "Lizenzierung"

    'Lizenzierung
    Public Function Customer_Register(CustomerID As String, LicenceID As String) As Boolean
        ' mIstOK stays False on every failure path below, which blocks all downloads until a
        ' registration succeeds.
        Me.mErrorTitle = Nothing
        Me.mErrorText = Nothing
        Me.mLUI = Nothing
        Me.mSignature = Nothing
        Me.mIstOK = False
        Try
            Dim iResult As Integer = Me.mLANLAVIKLicence.getLicenceUnlockInfo(
                        CustomerID,
                        LicenceID,
                        Me.mWorkstationID,
                        Me.mLUI,
                        Me.mSignature)
            ' Only result 100 is treated as a rejection; any other code counts as success and the
            ' IDs are stored.
            Select Case iResult
                Case 100
                    Me.mLUI = Nothing
                    Me.mSignature = Nothing
                    Me.mErrorTitle = "Fehler Lizenzierung LANLAVIK-Online"
                    Me.mErrorText = String.Format(
                            "Unkorrekte Kundennummer ({0}) oder Lizenznummer ({1}).",
                            CustomerID, LicenceID)
                    Return False
            End Select
            Me.mCustomerID = CustomerID
            Me.mLicenceID = LicenceID

            Me.mIstOK = True
        Catch ex As Exception
            Me.mErrorTitle = "Fehler Lizenzierung LANLAVIK-Online"
            Me.mErrorText = String.Format("Fehler [getLicenceUnlockInfo] : " & vbNewLine & ex.Message)
            Return False
        End Try
        Return True
    End Function

    'Lizenzierung aufheben
    Public Function Customer_Unregister(CustomerID As String, LicenceID As String) As Boolean
        Try
            ' Local state is cleared only after unSubscribeWorkStation returns. If it throws, the
            ' earlier unlock info, signature and IDs stay and only the error texts change.
            Me.mLANLAVIKLicence.unSubscribeWorkStation(CustomerID, LicenceID, Me.mWorkstationID)
            Me.mCustomerID = Nothing
            Me.mLicenceID = Nothing
            Me.mErrorTitle = Nothing
            Me.mErrorText = Nothing
            Me.mLUI = Nothing
            Me.mSignature = Nothing
            Me.mIstOK = False

            Me.mIstOK = True
        Catch ex As Exception
            Me.mErrorTitle = "Fehler Lizenzierung LANLAVIK-Online"
            Me.mErrorText = String.Format("Fehler [unSubscribeWorkStation] : " & vbNewLine & ex.Message)
            Return False
        End Try
        Return True
    End Function

#End Region

#Region "Login"

    'Anmeldung
    Private Function p_Connect() As Boolean
        ' A nonzero result counts as failure, and its number becomes the error text; for example,
        ' result 5 gives ErrorText "5". There is no Try here, so an exception from the login call
        ' passes on to the download method that called p_Connect.
        Dim iResult As Integer = Me.mLANLAVIKFiles.loginWithLicenceUnlockInfo(
                    Me.mLUI,
                    Me.mSignature)
        If iResult <> 0 Then
            Me.mErrorTitle = "Fehler beim Login (LUI/SIG)"
            Me.mErrorText = iResult.ToString
            Return False
        End If
        Return True
    End Function

    Private Function p_Disconnect() As Boolean
        'logout
        Me.mLANLAVIKFiles.logout()
        Return True
    End Function

#End Region

    'Alle BKP-Versionen
    Public Function BKPVersionen() As Integer()
        ' Returns Nothing both when the object is not ready and on any failure, so callers cannot
        ' tell these cases apart. The list is always requested in German.
        If Me.mIstOK = False Then
            Return Nothing
        End If

        'Login
        If Me.p_Connect = False Then
            Return Nothing
        End If

        'Anfrage machen
        Dim Versionen() As Integer = Nothing
        Try
            Versionen = Me.mLANLAVIKFiles.getBKPVersions(crbpartner.TLanguage.Deutsch)
        Catch ex As Exception
            Versionen = Nothing
        End Try

        'Abmelden
        Me.p_Disconnect()

        'fertig
        Return Versionen
    End Function

    ''' <summary>
    ''' Downloads one BKP version in the given language and saves it in gDataDir. Returns False for
    ''' an unknown language code, a failed login, a failed or empty download, or a failed
    ''' serialization or save.
    ''' </summary>
    Public Function BKP_Downloaden(Sprachcode As String, Versionsjahr As Integer) As Boolean

        If Me.mIstOK = False Then
            Return False
        End If

        'Language
        Dim SprachElement As ch.prinerio.crbpartner.TLanguage
        ' Only de, fr, it and en are accepted; any other code returns False before a login is
        ' tried.
        Select Case Sprachcode
            Case "de" : SprachElement = ch.prinerio.crbpartner.TLanguage.Deutsch
            Case "fr" : SprachElement = ch.prinerio.crbpartner.TLanguage.Francais
            Case "it" : SprachElement = ch.prinerio.crbpartner.TLanguage.Italiano
            Case "en" : SprachElement = ch.prinerio.crbpartner.TLanguage.English
            Case Else
                Return False
        End Select

        'Login
        If Me.p_Connect = False Then
            Return False
        End If

        'Anfrage machen
        Dim OBKP As ch.prinerio.crbpartner.BKPStructure
        Try
            ' The request runs inside Try, so that p_Disconnect below still runs after a failed
            ' download.
            OBKP = Me.mLANLAVIKFiles.downloadBKP(SprachElement, Versionsjahr)
        Catch ex As Exception
            OBKP = Nothing
        End Try

        'Abmelden
        Me.p_Disconnect()

        'Prüfen
        If OBKP Is Nothing Then
            Return False
        End If


        'jetzt speichern
        Dim NBKP As New clsBKP
        'Gliederung setzen
        NBKP.Setze_Gliederung(OBKP.description, OBKP.title, Sprachcode, OBKP.version, OBKP.version)

        'Position downloaden _____________________________
        For i As Integer = 0 To OBKP.subNodes.Length - 1
            ' Each top-level node goes to p_Download_BKP_Position, which adds the node and then
            ' its descendants.
            Me.p_Download_BKP_Position(OBKP.subNodes(i), NBKP)
        Next

        'Download BKP as String
        Dim LANLAVIKString As String = NBKP.Dok_as_String

        'wo wollen wir das speichern
        Try
            ' The name is built from language and version; Sprachcode "it" gives BKP_it_, then the
            ' version and .crbfile.
            Dim Filename As String = String.Format("BKP_{0}_{1}.crbfile", Sprachcode, Versionsjahr.ToString)
            Dim sFilename As String = IO.Path.Combine(gDataDir, Filename)
            Dim Speicher As New clsSpeicherung
            ' AndAlso skips writing when the document text is empty. Any exception while building
            ' the path or saving returns False.
            Return LANLAVIKString <> "" AndAlso Speicher.SaveFile(sFilename, LANLAVIKString)
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Each node is added before its children, so positions arrive in preorder, parent first.
    ''' </summary>
    Private Sub p_Download_BKP_Position(OPos As ch.prinerio.crbpartner.BKPNode, ByRef NBKP As clsBKP)
        'Element setzen
        NBKP.Setze_Position(OPos.number, OPos.title, OPos.description, OPos.hint)

        'Subelemente _________________
        For i As Integer = 0 To OPos.subNodes.Length - 1
            Me.p_Download_BKP_Position(OPos.subNodes(i), NBKP)
        Next
    End Sub

    ''' <summary>
    ''' eBKPT True requests classification 52 and False requests 51. EBKP_Downloaden maps the same
    ''' 51 to its eBKP-H file prefix.
    ''' </summary>
    Public Function EBKPVersionen(eBKPT As Boolean) As Integer()
        If Me.mIstOK = False Then
            Return Nothing
        End If

        'Login
        If Me.p_Connect = False Then
            Return Nothing
        End If

        'Classification ID
        Dim ClassificationID As Integer
        If eBKPT Then
            ClassificationID = 52
        Else
            ClassificationID = 51
        End If

        'Anfrage machen
        Dim Versionen() As Integer = Nothing
        Try
            Versionen = Me.mLANLAVIKFiles.getEBKPVersions(ClassificationID, crbpartner.TLanguage.Deutsch)
        Catch ex As Exception
            Versionen = Nothing
        End Try

        'Abmelden
        Me.p_Disconnect()

        'fertig
        Return Versionen
    End Function

    ''' <summary>
    ''' TypHT goes to downloadEBKP as the classification ID and also picks the file prefix;
    ''' Sprachcode selects the language and names the file.
    ''' </summary>
    Public Function EBKP_Downloaden(Sprachcode As String, Versionsjahr As Integer, TypHT As Integer) As Boolean

        If Me.mIstOK = False Then
            Return False
        End If

        'Language
        Dim SprachElement As ch.prinerio.crbpartner.TLanguage
        Select Case Sprachcode
            Case "de" : SprachElement = ch.prinerio.crbpartner.TLanguage.Deutsch
            Case "fr" : SprachElement = ch.prinerio.crbpartner.TLanguage.Francais
            Case "it" : SprachElement = ch.prinerio.crbpartner.TLanguage.Italiano
            Case "en" : SprachElement = ch.prinerio.crbpartner.TLanguage.English
            Case Else
                Return False
        End Select

        'Login
        If Me.p_Connect = False Then
            Return False
        End If

        'Anfrage machen
        Dim OEBKP As ch.prinerio.crbpartner.eBKP_Structure
        Try
            ' A failed request only yields Nothing here, and the logout still follows.
            OEBKP = Me.mLANLAVIKFiles.downloadEBKP(TypHT, SprachElement, Versionsjahr)
        Catch ex As Exception
            OEBKP = Nothing
        End Try

        'Abmelden
        Me.p_Disconnect()

        'Prüfen
        If OEBKP Is Nothing Then
            Return False
        End If

        'jetzt speichern
        Dim NEBKP As New clsEBKP
        'Gliederung setzen
        ' The version is passed as both Versionsjahr and Ausgabejahr, so Version and Release in
        ' the file are always equal.
        NEBKP.Setze_Gliederung(OEBKP.title, OEBKP.abbreviatedTitle, Sprachcode, OEBKP.version, OEBKP.version)
        'Position downloaden _____________________________
        For i As Integer = 0 To OEBKP.subNodes.Length - 1
            ' Root nodes pass through the same filter in p_Download_EBKP_Position as inner ones,
            ' so a skipped root drops its whole subtree.
            Me.p_Download_EBKP_Position(OEBKP.subNodes(i), NEBKP)
        Next

        'Download BKP as String
        Dim LANLAVIKString As String = NEBKP.DokString

        'wo wollen wir das speichern
        Try
            ' Only 51 gives eBKP-H; every other value, 52 included, gives eBKP-T. With TypHT 51
            ' and "fr" the name is eBKP-H_fr_, then the version and .crbfile.
            Dim TypString As String = If(TypHT = 51, "eBKP-H", "eBKP-T")
            Dim Filename As String = String.Format("{0}_{1}_{2}.crbfile",
                            TypString, Sprachcode, Versionsjahr.ToString)
            Dim sFilename As String = System.IO.Path.Combine(gDataDir, Filename)
            Dim Speicher As New clsSpeicherung
            ' DokString yields an empty string when serialization fails, and AndAlso then returns
            ' False without writing a file.
            Return LANLAVIKString <> "" AndAlso Speicher.SaveFile(sFilename, LANLAVIKString)
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub p_Download_EBKP_Position(OPos As ch.prinerio.crbpartner.eBKP_Node, ByRef NEBKP As clsEBKP)

        ' A node is written only if costExamples is empty and it has at least one reference
        ' quantity. Otherwise the node and all its descendants are skipped, because the recursion
        ' sits inside this branch.
        If String.IsNullOrEmpty(OPos.costExamples) AndAlso
            Not (OPos.referenceQuantities Is Nothing) AndAlso
            OPos.referenceQuantities.Length <> 0 Then

            'Variablen
            Dim Code As String = OPos.levelCode
            Dim Text As String = OPos.title
            Dim Beschreibung As String = OPos.costDefinition
            ' Blank descriptions and hints become Nothing, so the serializer leaves out the B and
            ' H attributes instead of writing whitespace.
            If String.IsNullOrWhiteSpace(Beschreibung) = True Then
                Beschreibung = Nothing
            End If
            Dim Hinweis As String = OPos.hint
            If String.IsNullOrWhiteSpace(Hinweis) = True Then
                Hinweis = Nothing
            End If
            ' These two stay Nothing, so this path never writes the SS and VB attributes.
            Dim Suchtitel As String = Nothing
            Dim VerweisBKP As String = Nothing
            'Mengeneinheiten
            Dim RQ As ch.prinerio.crbpartner.eBKP_ReferenceQuantity = OPos.referenceQuantities(0)
            Dim Mengeneinheit_Code As String = RQ.unit
            Dim Mengeneinheit_Text As String = Nothing
            Dim Bezugsgröße_Code As String = RQ.unitReferenceShort
            Dim Bezugsgröße_Text As String = RQ.unitReference
            Dim uneceCode As String = RQ.uneceCode
            'Einheits- und Bezugs-Gliederung
            NEBKP.Setze_Mengeneinheit(Mengeneinheit_Code, Mengeneinheit_Text, uneceCode)
            NEBKP.Setze_Bezugsgrösse(Bezugsgröße_Code, Bezugsgröße_Text)
            'Zweit-Menge?
            Dim Mengeneinheit_Code_B As String
            Dim Bezugsgröße_Code_B As String
            ' Only the first two reference quantities are used, and a third or later one is
            ' ignored. With a single one, Ub and Rb stay Nothing and are left out.
            If OPos.referenceQuantities.Length >= 2 Then
                Dim RQ_B As ch.prinerio.crbpartner.eBKP_ReferenceQuantity = OPos.referenceQuantities(1)
                Mengeneinheit_Code_B = RQ_B.unit
                Bezugsgröße_Code_B = RQ_B.unitReferenceShort
                NEBKP.Setze_Mengeneinheit(
                    Mengeneinheit_Code_B,
                    Nothing,
                    RQ_B.uneceCode)
                NEBKP.Setze_Bezugsgrösse(Bezugsgröße_Code_B, RQ_B.unitReference)
            Else
                Mengeneinheit_Code_B = Nothing
                Bezugsgröße_Code_B = Nothing
            End If

            'Neue Position erzeugen
            NEBKP.Setze_Position(Code, Text, Beschreibung, Hinweis,
                                Suchtitel, VerweisBKP,
                                Mengeneinheit_Code, Bezugsgröße_Code,
                                Mengeneinheit_Code_B, Bezugsgröße_Code_B)

            'Subelemente _________________
            For i As Integer = 0 To OPos.subNodes.Length - 1
                ' Children are visited after their parent's position is added, so the flat Body
                ' list is in preorder.
                Me.p_Download_EBKP_Position(OPos.subNodes(i), NEBKP)
            Next

        Else 'Ignorieren -> Überspringen
            Return

        End If

    End Sub

End Class
