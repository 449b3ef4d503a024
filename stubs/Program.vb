' The stand-in program: one process that hosts the stand-ins for the DAT module and the lab
' instruments, so that the program runs on a machine that has none of them and no serial cable.
' Each argument names one stand-in and where it listens, as name=value; it prints "ready" once
' all of them listen, and runs until it is stopped.
Module Program
    Sub Main(ByVal args() As String)
        For Each arg As String In args
            Dim i As Integer = arg.IndexOf("="c)
            Dim nome As String = arg.Substring(0, i)
            Dim valore As String = arg.Substring(i + 1)
            Select Case nome
                Case "module"
                    Dim modulo As New ModuloDat(valore)
                Case "calys" : Dim strumento As New Calys(valore & ".dev")
                Case "mcal" : Dim strumento As New Mcal200(valore & ".dev")
                Case "mult" : Dim strumento As New Multimetro(valore & ".dev")
                Case "alim" : Dim strumento As New Alimentatore(valore & ".dev")
                Case "switch" : Dim strumento As New UnitaSwitch(valore & ".dev")
                Case Else
                    Console.Error.WriteLine("unknown stand-in: " & nome)
                    Environment.Exit(2)
            End Select
        Next
        Console.WriteLine("ready")
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
