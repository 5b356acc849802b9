''' <summary>
''' Runs the built program under mono with an error number and the text Prova, feeds it a scripted
''' answer, and checks its trimmed output; two tests first start xdotool to press Return in a window
''' with the given title.
''' </summary>
Public Class basGestioneErroreTest
    Private Shared Function Esegui(Numero As String, Risposta As String) As String
        Dim Processo = Process.Start(New ProcessStartInfo("mono", "../../../../src/bin/Debug/net48/CU2025.exe " & Numero & " Prova") With {.RedirectStandardInput = True, .RedirectStandardOutput = True})
        Processo.StandardInput.Write(Risposta)
        ' Closing input means a read on empty input gets Nothing, so the stub throws.
        Processo.StandardInput.Close()
        Return Processo.StandardOutput.ReadToEnd().Trim()
    End Function

    Private Shared Sub Conferma(Titolo As String)
        Process.Start("xdotool", "search --sync --name """ & Titolo & """ windowfocus key Return")
    End Sub

    Private Const Rapporto = "Programma: CU2025 " & vbLf & "Rel.: 1.0.0" & vbLf & "GestioneErrore: basMain.Main" & vbLf & "Errore: 5, Prova"

    <Fact> Public Sub RispostaY()
        Assert.Equal(Rapporto & vbLf & "Y", Esegui("5", "Y" & vbLf))
    End Sub

    <Fact> Public Sub RispostaN()
        Assert.Equal(Rapporto, Esegui("5", "N" & vbLf))
    End Sub

    <Fact> Public Sub ServerDatiPerso()
        Conferma("Errore di rete o disco")
        Assert.Equal("N", Esegui("-2147467259", "Y" & vbLf))
    End Sub

    <Fact> Public Sub NessunaRisposta()
        Conferma("Controllo:")
        ' With no answer given, the output still ends in N.
        Assert.EndsWith(vbLf & "N", Esegui("9", ""))
    End Sub
End Class
