Imports System.IO
Imports ZendaVia

Public Class SpeicherungTests

    <Fact>
    Public Sub SaveFile_ReadFile_GivesTextBack_InFileStartingWithKol()
        ' GetTempFileName creates an empty file, which SaveFile then overwrites.
        Dim path As String = IO.Path.GetTempFileName()
        Dim text As String = "<LANLAVIK type=""BCC""><I C=""1"" T=""Grösse Ä"" /></LANLAVIK>"
        Dim speicher As New clsSpeicherung

        Assert.True(speicher.SaveFile(path, text))
        ' The stored file begins with the four ASCII bytes "KOL ".
        Assert.Equal("KOL ", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(path), 0, 4))

        Dim content As String = Nothing
        Assert.True(speicher.ReadFile(path, content))
        ' Non-ASCII letters and quotes in the text come back unchanged.
        Assert.Equal(text, content)
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub ReadFile_OfNoArchive_IsFalse_AndLeavesContent()
        Dim path As String = IO.Path.GetTempFileName()
        ' The header is present, but no archive follows it.
        File.WriteAllText(path, "KOL no zip archive at all")

        Dim content As String = "unchanged"
        Assert.False(New clsSpeicherung().ReadFile(path, content))
        ' On failure content keeps its previous value, so a caller can set a default beforehand.
        Assert.Equal("unchanged", content)
        File.Delete(path)
    End Sub

End Class
