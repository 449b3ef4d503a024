' Shows which DIP-switch positions match a chosen Modbus slave address and serial settings. On
' load the form sits in the lower-right corner of the screen's working area, fills the baud,
' parity and mode lists, and hides the high picture of every switch. Pressing Set_dip reads the
' address box and the three list indexes into two boolean arrays, one for the settings bank and
' one for the address bank. It then shows either the L or the H picture of each switch. Changing
' the mode replaces the parity entries and resets their selection, but the drawing step reads only
' the parity index, never its text.
Namespace Modbus
Public Class switch
    ''' <summary>
    ''' Holds the settings read for drawing; in the shown code only indirizzo is ever written, by
    ''' disegna_dip.
    ''' </summary>
    Structure parametri_com
        Dim indirizzo As Int32
        Dim baud As Byte
        Dim pari As Byte
        Dim rtu As Boolean
    End Structure
    ''' <summary>
    ''' Other code can read the last address typed here; it also keeps a rejected address, because
    ''' the value is stored before the range check runs.
    ''' </summary>
    Public impostazioni As parametri_com

    Private Sub switch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Uses the working area rather than the full screen, so the form sits just above the
        ' taskbar instead of under it.
        Me.Location = New Point(SystemInformation.WorkingArea.Right - Me.Width, SystemInformation.WorkingArea.Bottom - Me.Height)

        ' Each switch is drawn as an L and an H control; hiding every H here means no switch shows
        ' its high state before the first Set_dip click.
        B1H.Visible = False
        B2H.Visible = False
        B3H.Visible = False
        B4H.Visible = False
        B5H.Visible = False
        B6H.Visible = False
        B7H.Visible = False
        B8H.Visible = False


        B1_1H.Visible = False
        B1_2H.Visible = False
        B1_3H.Visible = False
        B1_4H.Visible = False
        B1_5H.Visible = False
        B1_6H.Visible = False
        B1_7H.Visible = False
        B1_8H.Visible = False


        ' The order matters: disegna_dip turns SelectedIndex 0 to 6 into switch codes, so
        ' inserting or reordering entries shifts every rate's pattern.
        switch_baud.Items.Add("2400")
        switch_baud.Items.Add("4800")
        switch_baud.Items.Add("9600")
        switch_baud.Items.Add("19200")
        switch_baud.Items.Add("38400")
        switch_baud.Items.Add("57600")
        switch_baud.Items.Add("115200")

        switch_baud.SelectedIndex = 0




        switch_par.Items.Add("None")
        switch_par.Items.Add("Odd")
        switch_par.Items.Add("Even")
        switch_par.Items.Add("Mark")

        switch_par.SelectedIndex = 0

        switch_mode.Items.Add("ASCII")
        switch_mode.Items.Add("RTU")

        ' Moving from no selection to index 1 raises SelectedIndexChanged, so the handler replaces
        ' the parity entries added above with the RTU set and selects the first one before the
        ' form appears.
        switch_mode.SelectedIndex = 1

        ind_switch.Text = "1"




        If lingua_i = True Then
            Label25.Text = "Selezionare i parametri da impostare"
            Label21.Text = "Indirizzo"
            Label22.Text = "Parità"
            Label24.Text = "Modo"
            Set_dip.Text = "Imposta dip"
        ElseIf lingua_e = True Then
            Label25.Text = "Select parameters to set"
            Label21.Text = "Address"
            Label22.Text = "Parity"
            Label24.Text = "Mode"
            Set_dip.Text = "Show settings"
        End If


    End Sub

    Private Sub disegna_dip(ByVal cifre As Boolean)
        ' Nothing sets imposta(6) or imposta(7), so they stay False and SW1 switches 7 and 8 are
        ' always drawn OFF.
        Dim imposta(8) As Boolean
        Dim imposta2(8) As Boolean


        ' Val takes the leading number of the text, so "12abc" gives 12, while empty or
        ' non-numeric text gives 0 and fails the range check below.
        impostazioni.indirizzo = Val(ind_switch.Text)
        ' 247 is binary 11110111, so every accepted address fits the eight address switches.
        If impostazioni.indirizzo < 1 Or impostazioni.indirizzo > 247 Then
            If lingua_i = True Then
                MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
            ElseIf lingua_e = True Then
                MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
            End If
            ' Leaves every switch as it was last drawn; only the text box is reset.
            ind_switch.Text = "1"
            Exit Sub
        End If

        Dim i As Integer
        ' Switch i+1 of the address bank shows bit i, least significant first; address 5 (binary
        ' 101) turns on switches 1 and 3.
        For i = 7 To 0 Step -1

            If (impostazioni.indirizzo And (2 ^ i)) = 2 ^ i Then
                imposta2(i) = True
            Else
                imposta2(i) = False
            End If
        Next


        ' Switch 1 is on only for index 1; with no mode selected it stays off.
        If switch_mode.SelectedIndex = 0 Then
            imposta(0) = False
        ElseIf switch_mode.SelectedIndex = 1 Then
            imposta(0) = True
        End If
        ' Index 0 sets switches 2 and 3 both on, index 1 only switch 2, index 2 only switch 3, and
        ' index 3 both off.
        If switch_par.SelectedIndex = 0 Then 'None
            imposta(1) = True
            imposta(2) = True
        ElseIf switch_par.SelectedIndex = 1 Then 'Odd
            imposta(1) = True
            imposta(2) = False
        ElseIf switch_par.SelectedIndex = 2 Then 'Even
            imposta(1) = False
            imposta(2) = True
        ElseIf switch_par.SelectedIndex = 3 Then 'Mark
            imposta(1) = False
            imposta(2) = False
        End If
        ' Switches 4 to 6 form a three-bit number equal to index + 1, with switch 4 as the low
        ' bit; 19200 at index 3 gives 4, binary 100, so only switch 6 is on. The all-off pattern
        ' is never produced.
        If switch_baud.SelectedIndex = 0 Then '2400
            imposta(3) = True
            imposta(4) = False
            imposta(5) = False
        ElseIf switch_baud.SelectedIndex = 1 Then '4800
            imposta(3) = False
            imposta(4) = True
            imposta(5) = False
        ElseIf switch_baud.SelectedIndex = 2 Then '9600
            imposta(3) = True
            imposta(4) = True
            imposta(5) = False
        ElseIf switch_baud.SelectedIndex = 3 Then '19200
            imposta(3) = False
            imposta(4) = False
            imposta(5) = True
        ElseIf switch_baud.SelectedIndex = 4 Then '38400
            imposta(3) = True
            imposta(4) = False
            imposta(5) = True
        ElseIf switch_baud.SelectedIndex = 5 Then '57600
            imposta(3) = False
            imposta(4) = True
            imposta(5) = True
        ElseIf switch_baud.SelectedIndex = 6 Then '115200
            imposta(3) = True
            imposta(4) = True
            imposta(5) = True
        End If


        ' Each branch shows exactly one of the two pictures, so a switch never appears both up and
        ' down.
        If imposta(0) = False Then
            B1L.Visible = True
            B1H.Visible = False

        Else
            B1L.Visible = False
            B1H.Visible = True

        End If

        If imposta(1) = False Then
            B2L.Visible = True
            B2H.Visible = False


        Else
            B2L.Visible = False
            B2H.Visible = True

        End If

        If imposta(2) = False Then
            B3L.Visible = True
            B3H.Visible = False

        Else
            B3L.Visible = False
            B3H.Visible = True

        End If

        If imposta(3) = False Then
            B4L.Visible = True
            B4H.Visible = False

        Else
            B4L.Visible = False
            B4H.Visible = True

        End If


        If imposta(4) = False Then
            B5L.Visible = True
            B5H.Visible = False

        Else
            B5L.Visible = False
            B5H.Visible = True

        End If


        If imposta(5) = False Then
            B6L.Visible = True
            B6H.Visible = False

        Else
            B6L.Visible = False
            B6H.Visible = True

        End If


        If imposta(6) = False Then
            B7L.Visible = True
            B7H.Visible = False

        Else
            B7L.Visible = False
            B7H.Visible = True

        End If

        If imposta(7) = False Then
            B8L.Visible = True
            B8H.Visible = False

        Else
            B8L.Visible = False
            B8H.Visible = True

        End If



        ' The address bank uses the same show-one-hide-one pattern, with B1_1 holding bit 0 and
        ' B1_8 bit 7.
        If imposta2(0) = False Then
            B1_1L.Visible = True
            B1_1H.Visible = False

        Else
            B1_1L.Visible = False
            B1_1H.Visible = True

        End If

        If imposta2(1) = False Then
            B1_2L.Visible = True
            B1_2H.Visible = False

        Else
            B1_2L.Visible = False
            B1_2H.Visible = True

        End If
        If imposta2(2) = False Then
            B1_3L.Visible = True
            B1_3H.Visible = False

        Else
            B1_3L.Visible = False
            B1_3H.Visible = True

        End If

        If imposta2(3) = False Then
            B1_4L.Visible = True
            B1_4H.Visible = False

        Else
            B1_4L.Visible = False
            B1_4H.Visible = True

        End If

        If imposta2(4) = False Then
            B1_5L.Visible = True
            B1_5H.Visible = False

        Else
            B1_5L.Visible = False
            B1_5H.Visible = True

        End If

        If imposta2(5) = False Then
            B1_6L.Visible = True
            B1_6H.Visible = False

        Else
            B1_6L.Visible = False
            B1_6H.Visible = True

        End If

        If imposta2(6) = False Then
            B1_7L.Visible = True
            B1_7H.Visible = False

        Else
            B1_7L.Visible = False
            B1_7H.Visible = True

        End If


        If imposta2(7) = False Then
            B1_8L.Visible = True
            B1_8H.Visible = False

        Else
            B1_8L.Visible = False
            B1_8H.Visible = True

        End If


    End Sub

    Private Sub Set_dip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_dip.Click
        ' Switches change only on this click, not when a list or the address box changes.
        disegna_dip(True)


    End Sub

    Private Sub switch_mode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles switch_mode.SelectedIndexChanged
        ' Both branches add four entries, so parity indexes 0 to 3 stay valid for disegna_dip
        ' whichever mode is chosen.
        If switch_mode.SelectedIndex = 1 Then 'RTU
            switch_par.Items.Clear()
            switch_par.Items.Add("None 1 stop bit")
            switch_par.Items.Add("Odd 1 stop bit")
            switch_par.Items.Add("Even 1 stop bit")
            switch_par.Items.Add("None 2 Stop bit")

        End If
        If switch_mode.SelectedIndex = 0 Then 'ASCII
            switch_par.Items.Clear()
            switch_par.Items.Add("Mark")
            switch_par.Items.Add("Odd")
            switch_par.Items.Add("Even")
            switch_par.Items.Add("Space")
        End If
        ' Runs after either branch, so any mode change drops the previous parity choice back to
        ' the first entry.
        switch_par.SelectedIndex = 0
    End Sub
End Class

End Namespace
