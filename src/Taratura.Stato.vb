Namespace Modbus
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

    Public messaggio_mult As String = "" 'Serve per tenere traccia dei messaggi inviati con la funzione multipla
    Public risposta_mult As String = ""  'Serve per tenere traccia delle risposte lette con la funzione multipla
    Public ind_reg As Byte = 0  'Indica quale registro del multiplo si deve scrivere/leggere (0 sempre se lettura)
    Public esito_tar_low(7) As Boolean 'True se la taratura del punto di calibrazione è andata bene
    Public esito_tar_int(7) As Boolean
    Public esito_tar_hi(7) As Boolean
    Public esito_tar_zero(7) As Boolean 'True se la taratura del punto di calibrazione è andata bene
    Public esito_tar_mezzo(7) As Boolean
    Public esito_tar_span(7) As Boolean
    Public esito_vaux(3) As Boolean 'True se la verifica del punto di calibrazione è andata bene

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
