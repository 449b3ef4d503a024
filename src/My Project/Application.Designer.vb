Namespace My
    ' The program starts on Introduzione; it ends when Introduzione closes (Form1_Closing closes it).
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Modbus.Introduzione
        End Sub
    End Class
End Namespace
