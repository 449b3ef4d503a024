Imports Modbus

Public Class ModelTests
    <Fact>
    Public Sub ChoosingAModelLoadsItsBlock()
        Dim f = Global.My.MyProject.Forms.Form1
        f.ricarica_form(10)
        Assert.Equal("DAT3019", dispositivo.disp)
    End Sub
End Class
