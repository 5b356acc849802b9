''' <summary>
''' Prints what GestioneERRORE returns for an integer error number and a text argument.
''' </summary>
Module basMain
    Public Sub Main(Argomenti() As String)
        Console.WriteLine(GestioneERRORE(CInt(Argomenti(0)), Argomenti(1), "basMain.Main"))
    End Sub
End Module
