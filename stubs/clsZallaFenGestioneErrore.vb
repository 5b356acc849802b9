' Stand-in for the maker's error-reporting component and its REST service: the person running
' the program reads the report on standard output and answers on standard input (Y or N).
Public Class clsZallaFenGestioneErrore
    Public Function GestioneErroreRest_Y_N(Messaggio As String) As String
        Console.WriteLine(Messaggio.Replace(vbCr, vbLf))
        Dim Risposta As String = Console.ReadLine()
        If Risposta Is Nothing Then Throw New System.Net.WebException("Nessuna risposta dal servizio.")
        Return Risposta
    End Function
End Class
