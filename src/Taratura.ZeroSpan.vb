' Routes each of the form's seventeen buttons to the shared taratura_dispositivo routine, passing
' one integer code that identifies the button pressed. The eight Zero buttons pass 0 through 7,
' the eight Span buttons pass 8 through 15, and Copia_valori_taratura passes 16, so all buttons
' share one contiguous range of codes. Because these handlers do nothing else, any renumbering
' here must be matched inside taratura_dispositivo.
Imports System, System.Drawing, System.Drawing.Image, System.Drawing.Graphics, System.IO, System.IO.Ports, System.Collections, System.Runtime.InteropServices, System.Text, System.Math, System.ComponentModel, System.Threading


Namespace Modbus
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero buttons map directly, so ZeroN passes N and the code equals the button's own suffix.
    ''' </summary>
    Private Sub Zero0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero0.Click
        taratura_dispositivo(0)
    End Sub

    Private Sub Zero1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero1.Click
        taratura_dispositivo(1)
    End Sub

    Private Sub Zero2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero2.Click
        taratura_dispositivo(2)
    End Sub

    Private Sub Zero3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero3.Click
        taratura_dispositivo(3)
    End Sub

    Private Sub Zero4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero4.Click
        taratura_dispositivo(4)
    End Sub

    Private Sub Zero5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero5.Click
        taratura_dispositivo(5)
    End Sub

    Private Sub Zero6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero6.Click
        taratura_dispositivo(6)
    End Sub

    Private Sub Zero7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zero7.Click
        taratura_dispositivo(7)
    End Sub

    ''' <summary>
    ''' Span buttons are offset by 8, so SpanN passes N + 8; for example Span3 passes 3 + 8 = 11.
    ''' This keeps them clear of the Zero codes 0 to 7.
    ''' </summary>
    Private Sub Span0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span0.Click
        taratura_dispositivo(8)
    End Sub

    Private Sub Span1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span1.Click
        taratura_dispositivo(9)
    End Sub

    Private Sub Span2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span2.Click
        taratura_dispositivo(10)
    End Sub

    Private Sub Span3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span3.Click
        taratura_dispositivo(11)
    End Sub

    Private Sub Span4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span4.Click
        taratura_dispositivo(12)
    End Sub

    Private Sub Span5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span5.Click
        taratura_dispositivo(13)
    End Sub

    Private Sub Span6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span6.Click
        taratura_dispositivo(14)
    End Sub

    Private Sub Span7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Span7.Click
        taratura_dispositivo(15)
    End Sub

    ''' <summary>
    ''' Code 16 is the first value past both ranges of eight, so it collides with no Zero or Span
    ''' code.
    ''' </summary>
    Private Sub Copia_valori_taratura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copia_valori_taratura.Click
        taratura_dispositivo(16)
    End Sub
End Class
End Namespace
