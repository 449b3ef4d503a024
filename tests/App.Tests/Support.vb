' The program keeps its state in shared modules and default form instances: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a piece of the program and answers the message boxes it opens: each is closed at once
''' and its text kept, so that a test can see what the program told the user.
''' </summary>
Public Module Dialogs
    Public Function Messages(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        f.Close()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function
End Module

''' <summary>
''' Starts the stand-in program (stubs/) with the given arguments, after linking each COM name
''' in the working directory, where the program opens its ports, to a pseudo-terminal pair whose
''' other end is NAME.dev. Dispose stops it and removes the links. With no arguments it only
''' links the names, for stand-ins that a test hosts itself.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly processi As New List(Of Process)
    Private ReadOnly link As New List(Of String)

    Public Sub New(ByVal coms() As String, ByVal ParamArray args() As String)
        For Each com As String In coms
            link.Add(com)
            link.Add(com & ".dev")
            processi.Add(Process.Start(New ProcessStartInfo("socat", String.Format("pty,link={0},raw,echo=0 pty,link={0}.dev,raw,echo=0", com)) With {.UseShellExecute = False}))
            Dim attesa As Integer = 0
            While Not (File.Exists(com) And File.Exists(com & ".dev")) And attesa < 100
                Threading.Thread.Sleep(50)
                attesa += 1
            End While
        Next
        If args.Length = 0 Then Return
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Stubs.exe")
        Dim stub As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        processi.Add(stub)
        If stub.StandardOutput.ReadLine() <> "ready" Then Throw New InvalidOperationException("stand-in did not start: " & String.Join(" ", args))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p As Process In processi.AsEnumerable().Reverse()
            Try
                p.Kill()
                p.WaitForExit()
            Catch
            End Try
        Next
        For Each l As String In link
            If File.Exists(l) Or Directory.Exists(l) Then File.Delete(l)
        Next
    End Sub
End Class

''' <summary>
''' Runs the program as a user does: Form1 reached with English on the first screen and
''' "Automatic detection COM port" unticked (so it lists COM1..COM256 and TCP-IP), and the
''' stand-in module opened on Form1 over RTU, ASCII (COM1) or TCP (127.0.0.1, a free port).
''' </summary>
Public Module Programma
    Public Function Form1() As Modbus.Form1
        Modbus.lingua_i = False
        Modbus.lingua_e = True
        Dim f = Global.My.MyProject.Forms.Form1
        If Not f.Visible Then
            Dim intro = Global.My.MyProject.Forms.Introduzione
            intro.Show()
            intro.Chk_porte.Checked = False
            Dialogs.Messages(Sub() intro.engl.PerformClick())
        End If
        Return f
    End Function

    ''' <summary>
    ''' Starts the stand-in module of the given model on COM1 and on a free TCP port, with the
    ''' instrument stand-ins named in strumenti (e.g. "mcal=COM5") in the same process, so that
    ''' they share the bench, and opens Form1's link to the module over linea (RTU, ASCII or TCP).
    ''' Disposing the result stops them.
    ''' </summary>
    Public Function Modulo(ByVal modello As String, ByVal linea As String, ByVal ParamArray strumenti() As String) As StandIn
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim coms = {"COM1"}.Concat(strumenti.Select(Function(a) a.Substring(a.IndexOf("="c) + 1))).ToArray()
        Dim s As New StandIn(coms, {"module=" & modello & ",com=COM1,tcp=" & porta}.Concat(strumenti).ToArray())
        Dim f = Form1()
        f.Chiudi_com.PerformClick()
        f.porta.SelectedItem = If(linea = "TCP", "TCP-IP", "COM1")
        f.tipo_modbus.SelectedIndex = If(linea = "ASCII", 1, 0)
        f.Txt_ip.Text = "127.0.0.1"
        f.txt_port.Text = porta.ToString()
        f.time_com.Text = "1000"
        Dim messaggi = Dialogs.Messages(Sub() f.Apri_porta.PerformClick())
        If messaggi.Count > 0 Then
            s.Dispose()
            Throw New InvalidOperationException(String.Join("; ", messaggi))
        End If
        Return s
    End Function
End Module
