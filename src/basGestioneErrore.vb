''' <summary>
''' Reports an error and returns "Y" or "N". Error number -2147467259 only shows a fixed
''' network-loss message and returns "N". Any other number builds a text with program name, release,
''' origin and error, and passes it to GestioneErroreRest_Y_N; a reply of "N" ends the process.
''' </summary>
Module basGestioneErrore
    Public Function GestioneERRORE(Numero As Integer, Descrizione As String, Dadove As String, Optional ByVal SenzaMessaggio As Boolean = False) As String
        Dim lp_StringaMsg As String
        Dim Ritorno As String

        Ritorno = "N"

        Try

            If Numero = -2147467259 Then
                MsgBox("Attenzione il server dati non è più in linea. Il programma verrà chiuso. (" & Dadove & " " & Descrizione & ").", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore di rete o disco")
                Ritorno = "N"
            Else
                Dim ZallaFenGestioneErrore As New ZallaFenGestioneErrore.clsZallaFenGestioneErrore

                lp_StringaMsg = "Programma: CU2025 " & vbCr _
& "Rel.: " & GetSetting(AppName:="CU2025", Section:="Costanti", Key:="Rel", Default:="1.0.0") & vbCr _
& "GestioneErrore: " & Dadove & vbCr _
& "Errore: " & CStr(Numero) & ", " & Descrizione & ""
                lp_StringaMsg = ZallaFenGestioneErrore.GestioneErroreRest_Y_N(lp_StringaMsg)

                ' Any reply other than "N" falls through to "Y".
                If lp_StringaMsg = "N" Then
                    Ritorno = "N"
                    'chiudo il processo
                    End
                End If

                Ritorno = "Y"

            End If

        Catch ex As Exception
            MsgBox("Errore imprevisto.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Controllo:")

        End Try
        Return Ritorno

    End Function
End Module
