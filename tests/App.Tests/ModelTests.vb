Public Class ModelTests
    <Fact>
    Public Sub ChoosingAModelLoadsItsBlock()
        Dim f = Global.My.MyProject.Forms.Form1
        f.ricarica_form(7)
        Assert.Equal("DAT3018", dispositivo.disp)
        Assert.Equal(8, CInt(dispositivo.n_analog_i))
        Assert.Equal(22, CInt(dispositivo.reg_tot))
        Assert.True(dispositivo.cjc)
        ' One type per line after the tag: entry 0 is the empty text before the first line break.
        Assert.Equal(12, UBound(dispositivo.tipo_input))
        Assert.Equal("TC J", dispositivo.tipo_input(5))
    End Sub
End Class
