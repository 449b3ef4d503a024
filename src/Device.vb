Namespace Modbus
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Device
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One entry per channel, 0 to 7. Being Public, it can also be replaced from outside the form.
    ''' </summary>
    Public valore(7) As Integer
    ''' <summary>
    ''' Single keeps about seven significant digits, so a reading of 1234.5678 is stored as roughly
    ''' 1234.568. Digits typed beyond that are lost when text is converted into these fields.
    ''' </summary>
    Private input0 As Single
    Private input1 As Single
    Private input2 As Single
    Private input3 As Single
    Private input4 As Single
    Private input5 As Single
    Private input6 As Single
    Private input7 As Single
    Private inputcjc As Single
    Private offcjc As Single
    Private sinc0 As Single
    Private sinc1 As Single
    Private sinc2 As Single
    Private sinc3 As Single
    Private sinc4 As Single
    Private sinc5 As Single
    Private sinc6 As Single
    Private sinc7 As Single
    Private safe0_10024 As Single
    Private safe1_10024 As Single
    Private safe2_10024 As Single
    Private safe3_10024 As Single

    ''' <summary>
    ''' Integer runs from -2,147,483,648 to 2,147,483,647. Under VB's default overflow checking,
    ''' storing a larger count such as 3,000,000,000 throws OverflowException instead of wrapping.
    ''' </summary>
    Private contatore0 As Integer
    Private contatore1 As Integer
    Private contatore2 As Integer
    Private contatore3 As Integer
    Private contatore4 As Integer
    Private contatore5 As Integer
    Private contatore6 As Integer
    Private contatore7 As Integer
    Private comunicaz As Integer
    ''' <summary>
    ''' Byte holds 0 to 255. Under default overflow checking, assigning a negative value or anything
    ''' from 256 up throws OverflowException.
    ''' </summary>
    Private velocita As Byte
    Private canali As Integer
    Private rtu As Byte
    Private par As Byte
    Private bstop As Byte
    Private n_bit As Byte


    Private wdt As Integer
    Private ritardo As Integer
    Private address As Integer
    Private address_comando As Integer
    ''' <summary>
    ''' Each of these UShort fields is exactly 16 bits wide, matching the sixteen-control rows
    ''' above; a seventeenth channel would not fit. Bit n is tested with (value And (1 &lt;&lt; n))
    ''' &lt;&gt; 0, so for n = 9 the mask is 512.
    ''' </summary>
    Private coils As UShort
    Private d_i As UShort
    Private d_o As UShort
    Private l_r As UShort
    Private l_f As UShort
    Private sinc_di As UShort
    ''' <summary>
    ''' Short is signed and ends at 32767, so a 16-bit register value of 40000 does not fit.
    ''' CShort(40000) throws OverflowException, while the same bit pattern read as a Short is
    ''' -25536.
    ''' </summary>
    Private pup As Short
    Private safe As Short
    Private pup_2 As Short
    Private safe_2 As Short
    ''' <summary>
    ''' fw and nomed start as Nothing. VB functions such as Len treat that as an empty string, but
    ''' calling .Length or .Trim on it throws NullReferenceException.
    ''' </summary>
    Private fw As String
    Private nomed As String
    Private indice As Byte
    Private numero_canali_3000 As Byte

End Class
End Namespace
