''' <summary>
''' Prints in German whether IstDemoComputer reports this machine as a demo computer.
''' </summary>
Module modMain

    Sub Main()
        If IstDemoComputer() Then
            Console.WriteLine("Dieser Computer ist ein Demo-Computer.")
        Else
            Console.WriteLine("Dieser Computer ist kein Demo-Computer.")
        End If
    End Sub

End Module
