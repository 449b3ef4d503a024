' Shared state of the calibrator stand-ins hosted in this process (Mcal200.vb, Calys.vb), for the
' other stand-ins here to read: what each calibrator sources now, which of them was set last (the
' one wired to the module's inputs), and the room temperature that their reference junctions sit at.
Public Module Calibratori
    Public Class Sorgente
        ''' <summary>VOLT, CURR, RES, or RTD/TC with the sensor after a colon (e.g. "TC:K").</summary>
        Public tipo As String = ""
        ''' <summary>Unit of valore: mV, V, mA, Ohm or CEL (°C).</summary>
        Public unita As String = ""
        ''' <summary>The range last asked for with :RANG (e.g. "400OHM").</summary>
        Public portata As String = ""
        Public valore As Double
    End Class

    Public mcal As New Sorgente
    Public calys As New Sorgente
    ''' <summary>The calibrator whose source was set last, or Nothing before any.</summary>
    Public collegato As Sorgente
    Public temperatura_ambiente As Double = 23.5
End Module
