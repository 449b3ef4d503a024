''' <summary>
''' Scalatura (Device form's Scale button) on a module with scaling: read the offsets and scales,
''' fill channel 0 and copy it to the others with the copy buttons, write offsets and scales, and
''' read back what the module now holds.
''' </summary>
Public Class ScalaturaTests
    ''' <summary>Eight times testo, or quinto at channel 5 when given.</summary>
    Private Shared Function Otto(ByVal testo As String, Optional ByVal quinto As String = Nothing) As String()
        Return Enumerable.Range(0, 8).Select(Function(n) If(n = 5 And quinto IsNot Nothing, quinto, testo)).ToArray()
    End Function

    <Fact>
    Public Sub WritesOffsetsAndScalesAndReadsThemBack()
        Using Modulo("DAT3018", "RTU")
            Programma.Form1().DAT3018ToolStripMenuItem.PerformClick()
            Dim d = Global.My.MyProject.Forms.Device
            d.button_single_poll.PerformClick()
            d.Scale_B.PerformClick()
            Dim s = Global.My.MyProject.Forms.Scalatura
            Dim colonna = Function(nome As String) Enumerable.Range(0, 8).Select(Function(n) s.Controls.Find(nome & n, True)(0).Text).ToArray()

            s.read_par.PerformClick()
            Assert.Equal(Otto("0.0"), colonna("Offset"))
            Assert.Equal({"0", "10000", "0", "10000"}, {s.Zero2.Text, s.span2.Text, s.fisico_zero2.Text, s.fisico_span2.Text})

            s.Offset0.Text = "-1.5"
            s.Zero0.Text = "200"
            s.span0.Text = "9000"
            s.fisico_zero0.Text = "-100"
            s.fisico_span0.Text = "5000"
            For Each copia As Button In {s.same_offset, s.same_zer, s.same_span, s.samezerof, s.same_zero_span}
                copia.PerformClick()
            Next
            Assert.Equal(Otto("-1.5"), colonna("Offset"))
            Assert.Equal(Otto("-100"), colonna("fisico_zero"))
            ' Channel 5 apart, to see each channel land in its own registers.
            s.Offset5.Text = "2.5"
            s.span5.Text = "7000"
            s.wrt_off.PerformClick()
            s.wrt_scale.PerformClick()

            For Each box As String In {"Offset", "Zero", "span", "fisico_zero", "fisico_span"}
                For n As Integer = 0 To 7
                    s.Controls.Find(box & n, True)(0).Text = ""
                Next
            Next
            s.read_par.PerformClick()
            Assert.Equal(Otto("-1.5", "2.5"), colonna("Offset"))
            Assert.Equal(Otto("200"), colonna("Zero"))
            Assert.Equal(Otto("9000", "7000"), colonna("span"))
            Assert.Equal(Otto("-100"), colonna("fisico_zero"))
            Assert.Equal(Otto("5000"), colonna("fisico_span"))
            s.Close()
        End Using
    End Sub
End Class
