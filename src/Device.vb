Namespace Modbus
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Device
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One entry per channel, 0 to 7: the line chosen in its type list.
    ''' </summary>
    Public valore(7) As Integer
    ''' <summary>
    ''' Eight Single fields numbered 0 to 7, matching the index range of valore; like the other
    ''' numeric fields here, they hold zero until assigned.
    ''' </summary>
    Private input0 As Single
    Private input1 As Single
    Private input2 As Single
    Private input3 As Single
    Private input4 As Single
    Private input5 As Single
    Private input6 As Single
    Private input7 As Single
    ''' <summary>
    ''' inputcjc and offcjc are separate Singles outside the numbered set of eight.
    ''' </summary>
    Private inputcjc As Single
    Private offcjc As Single
    ''' <summary>
    ''' A second numbered set of eight Singles, again 0 to 7.
    ''' </summary>
    Private sinc0 As Single
    Private sinc1 As Single
    Private sinc2 As Single
    Private sinc3 As Single
    Private sinc4 As Single
    Private sinc5 As Single
    Private sinc6 As Single
    Private sinc7 As Single
    ''' <summary>
    ''' Only four of these, numbered 0 to 3 rather than 0 to 7.
    ''' </summary>
    Private safe0_10024 As Single
    Private safe1_10024 As Single
    Private safe2_10024 As Single
    Private safe3_10024 As Single

    ''' <summary>
    ''' Eight Integer fields, numbered 0 to 7.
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
    ''' Byte fields hold only 0 to 255, and assigning a larger value raises an overflow.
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
    ''' UShort fields hold 0 to 65535, the range of an unsigned 16-bit value.
    ''' </summary>
    Private coils As UShort
    Private d_i As UShort
    Private d_o As UShort
    Private l_r As UShort
    Private l_f As UShort
    Private sinc_di As UShort
    ''' <summary>
    ''' Short fields are signed, -32768 to 32767, unlike the UShort fields above.
    ''' </summary>
    Private pup As Short
    Private safe As Short
    Private pup_2 As Short
    Private safe_2 As Short
    ''' <summary>
    ''' String fields are Nothing, not empty, until assigned.
    ''' </summary>
    Private fw As String
    Private nomed As String
    Private indice As Byte
    Private numero_canali_3000 As Byte

End Class
End Namespace
