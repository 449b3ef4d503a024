' Base of the lab instrument stand-ins (Calys.vb, Mcal200.vb, Strumenti.vb). Stands in for the
' instrument's end of its serial cable: it opens COMn.dev, the other end of the program's COMn,
' and serves it on a thread of its own until it is disposed.
Public MustInherit Class StrumentoSeriale
    Implements IDisposable

    Protected ReadOnly porta As SerialPort
    Private ReadOnly servizio As Thread
    Private attivo As Boolean = True

    Public Sub New(ByVal nome As String)
        porta = New SerialPort(nome) With {.ReadTimeout = 100, .NewLine = vbLf, .Encoding = Text.Encoding.GetEncoding(28591)}
        porta.Open()
        servizio = New Thread(AddressOf Servi) With {.IsBackground = True}
        servizio.Start()
    End Sub

    ''' <summary>Reads one command and acts on it; throws TimeoutException when none came.</summary>
    Protected MustOverride Sub Ricevi()

    ''' <summary>Runs between commands, about every tenth of a second.</summary>
    Protected Overridable Sub Aggiorna()
    End Sub

    ''' <summary>One command line, without its CR and LF.</summary>
    Protected Function Riga() As String
        Return porta.ReadLine().Trim()
    End Function

    Protected Sub Rispondi(ByVal valore As Double)
        porta.Write(valore.ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)
    End Sub

    ''' <summary>A number as the program writes it, with a point or, in its culture, a comma.</summary>
    Protected Shared Function Numero(ByVal testo As String) As Double
        Return Double.Parse(testo.Replace(","c, "."c), Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub Servi()
        While attivo
            ' A malformed command is dropped, as an instrument does.
            Try
                Ricevi()
            Catch ex As Exception
            End Try
            Aggiorna()
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        attivo = False
        servizio.Join()
        porta.Close()
    End Sub
End Class
