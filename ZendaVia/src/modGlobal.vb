''' <summary>
''' Program-wide values. The start guard sets gDataDir, the folder the downloads are saved in, and
''' the Gliederung values when the start code carries them.
''' </summary>
Module modGlobal

    Public gDataDir As String

    Public GliederungCode As String
    Public GliederungVersion As String
    Public GliederungBezugssystem As String

End Module
