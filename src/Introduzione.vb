Namespace Modbus
Public Class Introduzione

    Private Sub Introduzione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Characters 18 to 33 of the label become the link; a click opens the link data, not the
        ' shown text.
        LinkLabel1.Links.Add(18, 16, "www.lanroza.it")

        'stampo versione del programma binario
        Label_vers.Text = ""
        Label_vers.Text = "Vers. " + Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString ' mostro versione
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Handle the Click event of the LinkLabel control to start the 
        ' default browser to the specified URL.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub

    ''' <summary>
    ''' Both flags are set so that exactly one language is active; this form is only hidden.
    ''' </summary>
    Private Sub engl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles engl.Click
        lingua_i = False
        lingua_e = True
        Form1.Show()
        Me.Visible = False

    End Sub

    Private Sub italiano_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles italiano.Click
        lingua_i = True
        lingua_e = False
        Form1.Show()
        Me.Visible = False

    End Sub
End Class
End Namespace
