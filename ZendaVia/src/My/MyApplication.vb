' Decides at startup whether the application may run and where its data lives, either setting
' gDataDir or cancelling startup. It accepts three routes: exactly seven arguments reading as 1 to
' 7, two arguments carrying a time-derived code plus a DataDir setting, or a code typed into an
' input box. The last two routes can also fill GliederungCode, GliederungVersion and
' GliederungBezugssystem from extra separated parts.
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

Partial Class MyApplication
  Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup

    'Prüft, ob das Programm mit allen Parametern gestartet wird
    'Prüft ob die gestarteten Parameter (1 - 7) Zahlen entsprechen

    Dim OK As Boolean = True

    ' Val reads the leading number of each argument, so "1x" counts as 1; any other count or value
    ' clears OK.
    If Me.CommandLineArgs.Count = 7 Then
      For I As Integer = 0 To 6
        If Val(Me.CommandLineArgs(I)) <> I + 1 Then
          OK = False
          Exit For
        End If
      Next
    Else
      OK = False
    End If

    If OK Then
      gDataDir = Me.Info.DirectoryPath
    Else
      Dim strNow = Now.ToString("s")
      ' The "s" format is yyyy-MM-ddTHH:mm:ss, so indices 9, 12 and 15 take the last digit of day,
      ' hour and minute; 2024-03-15T14:27:09 gives "547".
      Dim StartNow As String = strNow.Substring(9, 1) & strNow.Substring(12, 1) & strNow.Substring(15, 1)

      ' The same code for 30 seconds earlier lets a code built just before a minute change still
      ' pass.
      Dim strStart = Now.AddSeconds(-30).ToString("s")
      Dim StartBefore As String = strStart.Substring(9, 1) & strStart.Substring(12, 1) & strStart.Substring(15, 1)

      If Me.CommandLineArgs.Count = 2 Then 'Falls das Programm bereits mit den richtigen Parametern aufgerufen worden ist.
        Dim StartVal As String = Me.CommandLineArgs(0)
        If Teste_Arbeitsordner(Me.CommandLineArgs(1)) Then
          Dim StartValSplit() As String = Strings.Split(StartVal, "|")
          If StartValSplit.Length >= 4 Then
            GliederungCode = StartValSplit(1)
            GliederungVersion = StartValSplit(2)
            GliederungBezugssystem = StartValSplit(3)
          End If
          ' Only the part before the first pipe is compared with the time codes.
          StartVal = StartValSplit(0)
          If StartVal = StartNow Or StartVal = StartBefore Then
            'Start OK, kein Abbruch
            GoTo L_Ende
          End If
        End If
      End If

      Dim Input = InputBox("?")
      If Input.Contains("_") Then
        Dim Tmp() = Strings.Split(Input, "_")
        Input = Tmp(0)
        If Tmp.Length >= 4 Then
          GliederungCode = Tmp(1)
          GliederungVersion = Tmp(2)
          GliederungBezugssystem = Tmp(3)
        End If
      End If
      ' The expected input is assembled from the two loops rather than written as a literal.
      Dim ZahlString$ = ""
      For I As Integer = 2 To 5
        ZahlString &= I.ToString
      Next
      For I As Integer = 8 To 5 Step -1
        ZahlString &= I.ToString
      Next
      If Input = ZahlString Then
        gDataDir = Me.Info.DirectoryPath
      Else
        ' Cancelling Startup ends the application before the main form is shown.
        e.Cancel = True
      End If
    End If

L_Ende:

  End Sub

  ''' <summary>
  ''' Expects "DataDir=path", with the name case-insensitive and optional quotes around the path.
  ''' Without "=", IndexOf gives -1, Substring throws, and the Catch leads to False.
  ''' </summary>
  Private Function Teste_Arbeitsordner(ByVal StartParameter As String) As Boolean

    Try
      Dim Pos% = StartParameter.IndexOf("=")
      Dim Befehl$ = StartParameter.Substring(0, Pos).Trim
      Dim Pfad$ = StartParameter.Substring(Pos + 1).Trim

      If String.Compare(Befehl, "DataDir", True) = 0 Then
        If Pfad.StartsWith("""") And Pfad.EndsWith("""") Then Pfad = Pfad.Substring(1, Pfad.Length - 2)
        gDataDir = Pfad

        Return True
      End If

    Catch ex As Exception

    End Try

    Return False

  End Function

End Class

End Namespace
