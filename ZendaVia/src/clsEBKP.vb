' Builds an eBKP classification document in memory and converts it to and from XML text. The
' nested DokEBKP classes describe the XML layout through XmlSerializer attributes: a root element
' with a type attribute, a Head with the classification data plus lists of units and reference
' quantities, and a Body with a flat list of positions. Callers fill the document through the
' Setze_ methods, which grow the arrays one entry at a time, and then read DokString to get the
' UTF-8 XML. Setting DokString parses the text and replaces Dok as a whole.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Xml

''' <summary>
''' Wraps one DokEBKP document. Its root maps to the element LANLAVIK, so text whose root element
''' has another name cannot be read back through DokString.
''' </summary>
Public Class clsEBKP

    'Elementnamen
    <System.Xml.Serialization.XmlRoot("LANLAVIK")>
    Public Class DokEBKP
        'Typ (LANLAVIK oder CCE)
        <System.Xml.Serialization.XmlAttribute>
        Public type As String

        'Kapitel
        Public Class E_Head
            ''' <summary>
            ''' Created together with the head, so the Classification element is always written,
            ''' with an attribute only for each field that is not Nothing.
            ''' </summary>
            <System.Xml.Serialization.XmlElement("Classification")>
            Public Gliederung As New E_Gliederung
            Public Class E_Gliederung
                <System.Xml.Serialization.XmlAttribute("Abbr")>
                Public Abkürzung As String
                <System.Xml.Serialization.XmlAttribute("Title")>
                Public Titel As String
                <System.Xml.Serialization.XmlAttribute("Language")>
                Public Sprache As String
                ''' <summary>
                ''' Version and Release are kept as strings because they are XML attributes;
                ''' Setze_Gliederung turns its Integer arguments into text with ToString.
                ''' </summary>
                <System.Xml.Serialization.XmlAttribute("Version")>
                Public Versionsjahr As String
                <System.Xml.Serialization.XmlAttribute("Release")>
                Public Ausgabejahr As String
            End Class
            ''' <summary>
            ''' Stays Nothing until Setze_Mengeneinheit adds the first unit; while it is Nothing the
            ''' serializer writes no Units element at all.
            ''' </summary>
            <System.Xml.Serialization.XmlElement("Units")>
            Public Mengeneinheiten As E_Mengeneinheiten
            Public Class E_Mengeneinheiten
                ''' <summary>
                ''' With XmlElement on an array, each entry becomes its own Unit element directly
                ''' inside Units, with no further wrapper element.
                ''' </summary>
                <System.Xml.Serialization.XmlElement("Unit")>
                Public Mengeneinheit() As E_Mengeneinheit
                Public Class E_Mengeneinheit
                    <System.Xml.Serialization.XmlAttribute("C")>
                    Public Code As String
                    <System.Xml.Serialization.XmlAttribute("T")>
                    Public Text As String
                    <System.Xml.Serialization.XmlAttribute("U")>
                    Public uneceCode As String
                End Class 'Mengeneinheit
            End Class 'Mengeneinheiten
            ''' <summary>
            ''' Like Mengeneinheiten, this is created on demand by Setze_Bezugsgrösse and left out
            ''' of the XML while it is Nothing.
            ''' </summary>
            <System.Xml.Serialization.XmlElement("References")>
            Public Bezugsgrössen As E_Bezugsgrössen
            Public Class E_Bezugsgrössen
                <System.Xml.Serialization.XmlElement("Reference")>
                Public Bezugsgrösse() As E_Bezugsgrösse
                Public Class E_Bezugsgrösse
                    <System.Xml.Serialization.XmlAttribute("C")>
                    Public Code As String
                    <System.Xml.Serialization.XmlAttribute("T")>
                    Public Text As String
                End Class 'Bezugsgrösse
            End Class 'Bezugsgrössen
        End Class 'E_Head
        ''' <summary>
        ''' Head and Body are created with the document, so the Setze_ methods can reach Gliederung
        ''' and Position without null checks on these two.
        ''' </summary>
        Public Head As New E_Head

        'Elemente
        Public Class E_Body
            <System.Xml.Serialization.XmlElement("I")>
            Public Position() As E_Pos
            Public Class E_Pos
                <System.Xml.Serialization.XmlAttribute("C")>
                Public Code As String
                <System.Xml.Serialization.XmlAttribute("T")>
                Public Text As String
                <System.Xml.Serialization.XmlAttribute("B")>
                Public Beschreibung As String
                <System.Xml.Serialization.XmlAttribute("H")>
                Public Hinweis As String
                <System.Xml.Serialization.XmlAttribute("SS")>
                Public Suchtitel As String
                <System.Xml.Serialization.XmlAttribute("VB")>
                Public VerweisBKP As String
                ''' <summary>
                ''' p_Download_EBKP_Position fills U and R with the same codes it registers through
                ''' Setze_Mengeneinheit and Setze_Bezugsgrösse; Ub and Rb hold a second pair and
                ''' stay Nothing when there is none.
                ''' </summary>
                <System.Xml.Serialization.XmlAttribute("U")>
                Public Mengeneinheit As String
                <System.Xml.Serialization.XmlAttribute("R")>
                Public Bezugsgrösse As String 'Bezugsgrösse
                <System.Xml.Serialization.XmlAttribute("Ub")>
                Public Mengeneinheit_B As String
                <System.Xml.Serialization.XmlAttribute("Rb")>
                Public Bezugsgrösse_B As String 'Bezugsgrösse
            End Class 'E_Position

        End Class 'E_Body
        Public Body As New E_Body
    End Class 'Dok_EBKP'
    ''' <summary>
    ''' Setting DokString replaces this whole object, so a reference to the old Dok held elsewhere
    ''' no longer sees later changes.
    ''' </summary>
    Public Dok As New DokEBKP
    Public Sub New()
        MyBase.New()
        ' A document read back through DokString takes its type from the text instead.
        Me.Dok.type = "CCE"  'BKP Variante
    End Sub

    ''' <summary>
    ''' Overwrites all five classification attributes on every call, so the last call wins.
    ''' </summary>
    Public Sub Setze_Gliederung(Titel As String,
                        Abkürzung As String,
                        Sprache As String,
                        Versionsjahr As Integer,
                        Ausgabejahr As Integer)
        With Me.Dok.Head.Gliederung
            .Titel = Titel
            .Abkürzung = Abkürzung
            .Sprache = Sprache
            .Versionsjahr = Versionsjahr.ToString
            .Ausgabejahr = Ausgabejahr.ToString
        End With
    End Sub

    Public Sub Setze_Position(Elementcode As String,
                        Elementtext As String,
                        Beschreibung As String,
                        Hinweis As String,
                        Suchtitel As String,
                        VerweisBKP As String,
                        Mengeneinheit As String,
                        Bezugsgrösse As String,
                        Mengeneinheit_B As String,
                        Bezugsgrösse_B As String)

        With Me.Dok.Body
            'Element zuweisen
            Dim iDim As Integer
            If .Position Is Nothing Then
                ReDim .Position(0)
                iDim = 0
            Else
                ' Using the old length as the new upper bound adds exactly one slot: with 3
                ' positions, ReDim Preserve .Position(3) gives 4 entries and iDim becomes 3.
                ReDim Preserve .Position(.Position.Length)
                iDim = .Position.Length - 1
            End If

            'Neue Positionsdefinition
            .Position(iDim) = New clsEBKP.DokEBKP.E_Body.E_Pos
            'Werte einsetzen
            With .Position(iDim)
                .Code = Elementcode
                .Text = Elementtext
                .Beschreibung = Beschreibung
                .Hinweis = Hinweis
                .Suchtitel = Suchtitel
                .VerweisBKP = VerweisBKP
                .Mengeneinheit = Mengeneinheit
                .Bezugsgrösse = Bezugsgrösse
                .Mengeneinheit_B = Mengeneinheit_B
                .Bezugsgrösse_B = Bezugsgrösse_B
            End With
        End With

    End Sub

    ''' <summary>
    ''' Registers a unit only once per Code. A later call with a Code that is already present
    ''' changes nothing, so the first Text and uneceCode win.
    ''' </summary>
    Public Sub Setze_Mengeneinheit(Code As String, Text As String, uneceCode As String)

        'Sonderfall Prozent
        If Code = "%" Then
            ' The percent unit is never listed in Units, but a position can still carry % as its U
            ' code.
            Exit Sub
        End If

        With Me.Dok.Head
            If .Mengeneinheiten Is Nothing Then
                .Mengeneinheiten = New clsEBKP.DokEBKP.E_Head.E_Mengeneinheiten
            End If
            With .Mengeneinheiten
                ' dim1 starts as the current count, which is 0 when the array is Nothing, and is
                ' raised by one. ReDim Preserve to dim1 - 1 therefore adds exactly one entry, and
                ' on Nothing it creates a one-element array.
                Dim dim1 As Integer = 0
                If Not .Mengeneinheit Is Nothing Then
                    'Bereits ein Element?
                    dim1 = .Mengeneinheit.Length
                    For i As Integer = 0 To dim1 - 1
                        If .Mengeneinheit(i).Code = Code Then Exit Sub
                    Next
                End If
                'Neues Element
                dim1 += 1
                ReDim Preserve .Mengeneinheit(dim1 - 1)
                .Mengeneinheit(dim1 - 1) = New clsEBKP.DokEBKP.E_Head.E_Mengeneinheiten.E_Mengeneinheit()
                With .Mengeneinheit(dim1 - 1)
                    .Code = Code
                    .Text = Text
                    .uneceCode = uneceCode
                End With
            End With
        End With

    End Sub

    ''' <summary>
    ''' Uses the same append-if-new rule as Setze_Mengeneinheit, keyed on Code, but has no percent
    ''' exception.
    ''' </summary>
    Public Sub Setze_Bezugsgrösse(Code As String, Text As String)
        With Me.Dok.Head
            If .Bezugsgrössen Is Nothing Then
                .Bezugsgrössen = New clsEBKP.DokEBKP.E_Head.E_Bezugsgrössen
            End If
            With .Bezugsgrössen
                Dim dim1 As Integer = 0
                If Not .Bezugsgrösse Is Nothing Then
                    'Bereits ein Element?
                    dim1 = .Bezugsgrösse.Length
                    For i As Integer = 0 To dim1 - 1
                        If .Bezugsgrösse(i).Code = Code Then Exit Sub
                    Next
                End If
                'Neues Element
                dim1 += 1
                ReDim Preserve .Bezugsgrösse(dim1 - 1)
                .Bezugsgrösse(dim1 - 1) = New clsEBKP.DokEBKP.E_Head.E_Bezugsgrössen.E_Bezugsgrösse()
                With .Bezugsgrösse(dim1 - 1)
                    .Code = Code
                    .Text = Text
                End With
            End With
        End With
    End Sub

#Region "EBKP <--> String"

    ''' <summary>
    ''' Every read serializes the current Dok again. On failure it returns an empty string, which
    ''' EBKP_Downloaden checks before saving.
    ''' </summary>
    Public Property DokString As String
        Get
            Return Dok_Serialize(Me.Dok)
        End Get
        Set(ByVal value As String)
            ' If the text can't be read as DokEBKP, Dok keeps its previous content and an
            ' ArgumentException is thrown.
            Dim NewDok As clsEBKP.DokEBKP = Nothing
            If Not Dok_Deserialize(NewDok, value) Then Throw New ArgumentException("Der Text ist kein gültiges eBKP-Dokument.", NameOf(value))
            Me.Dok = NewDok
        End Set
    End Property

    'Dokument -> String
    Private Function Dok_Serialize(X As clsEBKP.DokEBKP) As String
        Dim DokBytes() As Byte = Me.Dok_Serialize_Dok(X, GetType(clsEBKP.DokEBKP))
        If DokBytes Is Nothing Then
            Return ""
        Else
            Return System.Text.Encoding.UTF8.GetString(DokBytes)
        End If
    End Function

    ''' <summary>
    ''' Works for any type passed as XType. Any exception from creating the serializer or writing is
    ''' caught and turned into Nothing. ToArray copies the bytes out, so closing the stream in
    ''' Finally does not affect the result.
    ''' </summary>
    Private Function Dok_Serialize_Dok(X As Object, XType As Type) As Byte()
        Dim MemStream As System.IO.MemoryStream = Nothing
        Try
            Dim xmlFormat As New System.Xml.Serialization.XmlSerializer(XType)
            MemStream = New System.IO.MemoryStream
            xmlFormat.Serialize(MemStream, X)
            Return MemStream.ToArray()
        Catch ex As Exception
            Return Nothing
        Finally
            If MemStream IsNot Nothing Then
                MemStream.Close()
                MemStream.Dispose()
            End If
        End Try
    End Function

    'String -> Dokument
    Private Function Dok_Deserialize(ByRef X As clsEBKP.DokEBKP, XString As String) As Boolean
        ' The text is encoded to UTF-8 bytes so it can reach the serializer through a
        ' MemoryStream, the reverse of Dok_Serialize.
        Dim Bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(XString)
        Dim objX As Object = Nothing
        If Dok_Deserialize_Dok(objX, GetType(clsEBKP.DokEBKP), Bytes) = True Then
            X = CType(objX, clsEBKP.DokEBKP)
            Return True
        Else
            ' X is Nothing on failure, so callers must check the Boolean before using it.
            X = Nothing
            Return False
        End If
    End Function

    Private Function Dok_Deserialize_Dok(ByRef X As Object, XType As Type, Bytes() As Byte) As Boolean
        Dim MemStream As System.IO.MemoryStream = Nothing
        Dim xmlFormat As System.Xml.Serialization.XmlSerializer
        Try
            ' Any parse error ends in the Catch and yields False, including text that is not
            ' well-formed XML or has a different root element.
            xmlFormat = New System.Xml.Serialization.XmlSerializer(XType)
            MemStream = New System.IO.MemoryStream(Bytes)
            X = xmlFormat.Deserialize(MemStream)
            Return True
        Catch ex As Exception
            Return False
        Finally
            If MemStream IsNot Nothing Then
                MemStream.Close()
                MemStream.Dispose()
            End If
        End Try
    End Function

#End Region
End Class
