''' <summary>
''' Prints HasAdminRights' result, True or False, after a German label.
''' </summary>
Module modMain

    Sub Main()
        Console.WriteLine("Administratorrechte: " & HasAdminRights().ToString)
    End Sub

End Module
