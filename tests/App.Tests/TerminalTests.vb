''' <summary>
''' The Modbus terminal (Tools > Modbus Terminal) against the stand-in module: each function sends
''' one request and Form1's Response box shows the module's reply; Start repeats until Stop; a bad
''' address or no function is refused.
''' </summary>
Public Class TerminalTests
    ''' <summary>
    ''' Opens the terminal from Form1's menu and targets unit 1, so every reply checked below begins
    ''' with the address byte 01.
    ''' </summary>
    Private Shared Function Terminale() As terminale_comunicazione
        Programma.Form1().CommunicationToolStripMenuItem.PerformClick()
        Dim t = Global.My.MyProject.Forms.terminale_comunicazione
        t.addr.Text = "1"
        Return t
    End Function

    ''' <summary>Chooses a function (combo index), fills start and value, sends, returns the last response line.</summary>
    Private Shared Function Invia(ByVal t As terminale_comunicazione, ByVal indice As Integer, ByVal inizio As Integer, ByVal valore As Integer, Optional ByVal prima As Action = Nothing) As String
        ' For indices 1 to 8 the combo index equals the Modbus function code, and index 9 sends
        ' function 0x17, as the replies below show. Index 0 is no function.
        t.Sel_funz_combo.SelectedIndex = indice
        t.start_r.Text = inizio.ToString()
        t.numero_r.Text = valore.ToString()
        If prima IsNot Nothing Then prima()
        ' Dialogs.Messages collects the message boxes the send raises, so none means the request
        ' went out. The newest reply is the last non-blank line of Form1's Response box.
        Assert.Empty(Dialogs.Messages(Sub() t.send_term.PerformClick()))
        Dim righe = Programma.Form1().Txt_response.Lines.Where(Function(r) r <> "").ToArray()
        Return righe(righe.Length - 1)
    End Function

    Private Shared Sub Riempi_byte(ByVal t As terminale_comunicazione, ByVal ParamArray b() As Integer)
        ' cnt holds the byte count, and the boxes bite0, bite1, ... hold the bytes in order.
        t.cnt.Text = b.Length.ToString()
        For i As Integer = 0 To b.Length - 1
            CType(t.Panel_multi.Controls.Find("bite" & i, True)(0), TextBox).Text = b(i).ToString()
        Next
    End Sub

    <Theory>
    <InlineData("RTU")>
    <InlineData("ASCII")>
    <InlineData("TCP")>
    Public Sub EachFunctionShowsTheModuleReply(ByVal linea As String)
        Using modulo As StandIn = Programma.Modulo("DAT3016", linea)
            Dim t = Terminale()
            ' Function 6 writes 0x1234 to register 30 (0x1E), and the module echoes the request.
            Assert.Contains(" 01 06 00 1E 12 34", Invia(t, 6, 30, &H1234))
            ' Function 16 writes two registers from 31 with the bytes AB CD 00 07. The reply
            ' echoes start 0x1F and count 2.
            Assert.Contains(" 01 10 00 1F 00 02", Invia(t, 8, 31, 2, Sub() Riempi_byte(t, &HAB, &HCD, 0, 7)))
            ' Reading three registers from 30 returns 6 bytes, the values the two writes above
            ' left there: 1234, ABCD and 0007.
            Assert.Contains(" 01 03 06 12 34 AB CD 00 07", Invia(t, 3, 30, 3))
            ' Function 4 at 31 returns AB CD, the value written to holding register 31 above.
            Assert.Contains(" 01 04 02 AB CD", Invia(t, 4, 31, 1))
            ' Function 15 writes ten coils (numero_c) from 0. Boxes 1, 3 and 10 are ticked, which
            ' are coils 0, 2 and 9.
            Assert.Contains(" 01 0F 00 00 00 0A", Invia(t, 7, 0, 0,
                Sub()
                    t.numero_c.Text = "10"
                    For Each c As CheckBox In t.TableLayoutPanel2.Controls.OfType(Of CheckBox)()
                        c.Checked = False
                    Next
                    t.CheckBox1.Checked = True
                    t.CheckBox3.Checked = True
                    t.CheckBox10.Checked = True
                End Sub))
            ' With B_coil_on, function 5 sends FF00, switching coil 3 on.
            Assert.Contains(" 01 05 00 03 FF 00", Invia(t, 5, 3, 0, Sub() t.B_coil_on.PerformClick()))
            ' Coils 0, 2, 3 and 9 are now on. The first byte 0x0D is bits 0, 2 and 3 (1 + 4 + 8 =
            ' 13), and bit 1 of the second byte, 0x02, is coil 9.
            Assert.Contains(" 01 01 02 0D 02", Invia(t, 1, 0, 10))
            Assert.Equal({True, False, True, True, False, False, False, False, False, True},
                         {t.CheckBox1, t.CheckBox2, t.CheckBox3, t.CheckBox4, t.CheckBox5, t.CheckBox6, t.CheckBox7, t.CheckBox8, t.CheckBox9, t.CheckBox10}.Select(Function(c) c.Checked))
            ' Function 2 reads three discrete inputs from 2. Its one data byte, 03, is what the
            ' boxes show afterwards.
            Assert.Contains(" 01 02 01 03", Invia(t, 2, 2, 3))
            If linea = "TCP" Then
                ' With the module gone there is no reply, and the boxes keep the last read.
                modulo.Dispose()
                ' The failed send leaves "No Response" as the last line. CheckBox1 to 3 still show
                ' 03 from the function 2 reply: bits 0 and 1 on, bit 2 off.
                Assert.Equal("No Response", Invia(t, 1, 0, 10))
                Assert.Equal({True, True, False}, {t.CheckBox1.Checked, t.CheckBox2.Checked, t.CheckBox3.Checked})
            End If
            If linea = "RTU" Then
                ' Function 0x17 writes 0009 to register 32 and then reads two registers from 31,
                ' so the reply carries ABCD and the new 0009.
                Assert.Contains(" 01 17 04 AB CD 00 09", Invia(t, 9, 31, 2,
                    Sub()
                        t.start_r_w23.Text = "32"
                        t.numero_r_w23.Text = "1"
                        Riempi_byte(t, 0, 9)
                    End Sub))
            End If
        End Using
    End Sub

    <Fact>
    Public Sub StartRepeatsUntilStop()
        Using Modulo("DAT3016", "TCP")
            Dim t = Terminale()
            t.Sel_funz_combo.SelectedIndex = 3
            t.start_r.Text = "0"
            t.numero_r.Text = "2"
            ' Clicks Stop once three requests went out; should the run go on, ends it a second later.
            Dim ferma As New Timer With {.Interval = 20}
            Dim attese As Integer = 0
            AddHandler ferma.Tick, Sub()
                                       If attese > 0 Then attese += 1
                                       ' Stop is the same button clicked again once
                                       ' numero_messaggi_tcp reaches 3. From then on attese counts
                                       ' ticks, and after 50 more, about a second, stop_misura
                                       ' forces the end.
                                       If attese = 0 And numero_messaggi_tcp >= 3 Then
                                           attese = 1
                                           t.start_comm.PerformClick()
                                       End If
                                       If attese > 50 Then stop_misura = True
                                   End Sub
            ferma.Start()
            t.start_comm.PerformClick()
            ferma.Stop()
            ' A value from 1 to 50 shows that the Stop click ended the run, not the fallback. The
            ' button reads Start again and Send is enabled once more.
            Assert.InRange(attese, 1, 50)
            Assert.Equal("Start", t.start_comm.Text)
            Assert.True(t.send_term.Enabled)
            ' The last reply reads two registers from 0, so its byte count is 04.
            Assert.Contains("Response:  01 03 04", Programma.Form1().Txt_response.Lines.Where(Function(r) r <> "").Last())
        End Using
    End Sub

    <Fact>
    Public Sub BadAddressOrNoFunctionIsRefused()
        Dim t = Terminale()
        t.Sel_funz_combo.SelectedIndex = 3
        ' 248 is the first address past the 247 limit. Index 0 of the function combo means no
        ' function is selected.
        t.addr.Text = "248"
        Assert.Equal({"Error: address must be from 1 up to 247"}, Dialogs.Messages(Sub() t.send_term.PerformClick()))
        t.addr.Text = "1"
        t.Sel_funz_combo.SelectedIndex = 0
        Assert.Equal({"Error: select a modbus function"}, Dialogs.Messages(Sub() t.send_term.PerformClick()))
    End Sub
End Class
