Imports System.Xml.Serialization
Imports System.IO

Public Class clsBKP

  Public Dok As DokBKP

  ''' <summary>
  ''' Head and Body already exist through DokBKP's field initializers, so only the type attribute is
  ''' set here.
  ''' </summary>
  Public Sub New()
    Me.Dok = New DokBKP
    Dok.type = "BCC"
  End Sub

  ''' <summary>
  ''' The years are converted to strings because the matching XML attribute fields are strings.
  ''' </summary>
  Public Sub Setze_Gliederung(ByVal Titel As String, ByVal Abkürzung As String, ByVal Sprache As String, ByVal Versionsjahr As Integer, ByVal Ausgabejahr As Integer)

    With Dok.Head.Gliederung
      .Titel = Titel
      .Abkürzung = Abkürzung
      .Sprache = Sprache
      .Versionsjahr = Versionsjahr.ToString
      .Ausgabejahr = Ausgabejahr.ToString
    End With

  End Sub

  Public Sub Setze_Position(ByVal Code As String, ByVal Text As String, ByVal Suchtitel As String, ByVal HinweistextKosten As String)

    With Dok.Body
      Dim NewIndex As Integer
      If .Position Is Nothing Then
        ReDim .Position(0)
        NewIndex = 0
      Else
        ' Grows the array by one slot on each call, keeping existing items, so adding n positions
        ' copies the array n times.
        ReDim Preserve .Position(.Position.Length)
        NewIndex = .Position.Length - 1
      End If
      .Position(NewIndex) = New ZendaVia.clsBKP.DokBKP.E_Body.E_Pos
      With .Position(NewIndex)
        .Code = Code
        .Text = Text
        .Suchtitel = Suchtitel
        .HinweistextKosten = HinweistextKosten
      End With
    End With

  End Sub

  Public Function Dok_as_String() As String
    Return Me.Dok_Serialize(Me.Dok)
  End Function

  Public Property DokString As String
    Set(value As String)
      ' On malformed XML, Dok keeps its previous content and an ArgumentException is thrown.
      Dim NewDok As DokBKP = Nothing
      If Not Me.Dok_Deserialize(NewDok, value) Then Throw New ArgumentException("Der Text ist kein gültiges BKP-Dokument.", NameOf(value))
      Me.Dok = NewDok
    End Set
    Get
      Return Dok_Serialize(Me.Dok)
    End Get
  End Property

  Private Function Dok_Serialize(ByVal X As DokBKP) As String
    Dim DokBytes As Byte() = Me.Dok_Serialize_Dok(X, GetType(DokBKP))
    If DokBytes Is Nothing Then
      Return ""
    Else
      Return System.Text.Encoding.UTF8.GetString(DokBytes)
    End If
  End Function

  ''' <summary>
  ''' Any exception during serialization yields Nothing, which Dok_Serialize turns into "".
  ''' </summary>
  Private Function Dok_Serialize_Dok(ByVal X As Object, XType As Type) As Byte()
    Dim MemStream As System.IO.MemoryStream = Nothing
    Try
      Dim serializer As New XmlSerializer(XType)
      MemStream = New IO.MemoryStream
      serializer.Serialize(MemStream, X)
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

  Private Function Dok_Deserialize(ByRef X As DokBKP, ByVal XString As String) As Boolean
    Dim Bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(XString)
    Dim objX As Object = Nothing
    If Me.Dok_Deserialize_Dok(objX, GetType(DokBKP), Bytes) Then
      ' The object is assigned to the DokBKP parameter on the assumption that deserializing with
      ' GetType(DokBKP) returns that type.
      X = objX
      Return True
    Else
      X = Nothing
      Return False
    End If
  End Function

  ''' <summary>
  ''' Returns False for invalid XML or a wrong root element, leaving X as it was passed in.
  ''' </summary>
  Private Function Dok_Deserialize_Dok(ByRef X As Object, XType As Type, ByVal Bytes As Byte()) As Boolean
    Dim MemStream As System.IO.MemoryStream = Nothing
    Try
      Dim serializer As New XmlSerializer(XType)
      MemStream = New IO.MemoryStream(Bytes)
      X = serializer.Deserialize(MemStream)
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

  ''' <summary>
  ''' The XmlElement and XmlAttribute names, not the German field names, define the XML, so renaming
  ''' a field alone leaves the output unchanged.
  ''' </summary>
  <XmlRoot("LANLAVIK")> Public Class DokBKP

    <XmlAttribute()> Public type As String

    Public Head As E_Head = New E_Head

    Public Body As E_Body = New E_Body

    Public Class E_Head

      <XmlElement("Classification")> Public Gliederung As E_Gliederung = New E_Gliederung

      Public Class E_Gliederung

        <XmlAttribute("Abbr")> Public Abkürzung As String

        <XmlAttribute("Title")> Public Titel As String

        <XmlAttribute("Language")> Public Sprache As String

        <XmlAttribute("Version")> Public Versionsjahr As String

        <XmlAttribute("Release")> Public Ausgabejahr As String

      End Class

    End Class

    Public Class E_Body

      <XmlElement("I")> Public Position As E_Pos()

      Public Class E_Pos

        <XmlAttribute("C")> Public Code As String

        <XmlAttribute("T")> Public Text As String

        <XmlAttribute("S")> Public Suchtitel As String

        <XmlAttribute("H")> Public HinweistextKosten As String

      End Class

    End Class

  End Class

End Class
