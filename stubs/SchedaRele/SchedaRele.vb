''' <summary>
''' Stand-in for the relay board, which is hardware and is not here. socat joins its standard input
''' and output to a pseudo-terminal that the program opens as its serial port. It reads the
''' one-character commands, keeps the four relays' and two LEDs' states, writes each command it
''' understood on standard error, and answers 4 with E or F and 5 with G or H, as button 1 or 2 is
''' held or not. The buttons held are named on the command line: 1, 2, or both.
''' </summary>
Module SchedaRele

    Sub Main(ByVal args As String())
        ' Relays 1-4 on/off, then Led1 on/off and Led2 on/off, in the order of Form1's comments.
        Dim comandi As String = "6789abcd0213"
        Dim nomi() As String = {"Relè 1", "Relè 2", "Relè 3", "Relè 4", "Led1", "Led2"}
        Dim accesi(5) As Boolean
        Dim ingresso = Console.OpenStandardInput()
        Dim uscita = Console.OpenStandardOutput()

        Do
            Dim letto As Integer = ingresso.ReadByte()
            If letto < 0 Then Exit Do
            Dim comando As Char = Chr(letto)
            Dim n As Integer = comandi.IndexOf(comando)
            If n >= 0 Then
                accesi(n \ 2) = (n Mod 2 = 0)
                Console.Error.WriteLine("{0}: {1} {2}", comando, nomi(n \ 2), If(accesi(n \ 2), "acceso", "spento"))
            ElseIf comando = "4" Or comando = "5" Then
                Dim pulsante As String = If(comando = "4", "1", "2")
                Dim premuto As Boolean = Array.IndexOf(args, pulsante) >= 0
                Dim risposta As Char = "EFGH"(If(comando = "4", 0, 2) + If(premuto, 0, 1))
                Console.Error.WriteLine("{0}: pulsante {1} {2}, risposta {3}", comando, pulsante, If(premuto, "premuto", "rilasciato"), risposta)
                uscita.WriteByte(AscW(risposta))
                uscita.Flush()
            End If
        Loop
    End Sub

End Module
