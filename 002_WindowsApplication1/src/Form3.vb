''' <summary>
''' A small always-on-top panel that shows and toggles flight state kept on Form1: transponder mode,
''' landing light, beacon, checklist phase, and an optional intermediate airport. Each button flips
''' a flag on Form1 and sends the matching change through Form1.i or funzioni_varie.send_FSmessage;
''' the two light buttons also save flight data via funzioni_file. The checklist checkbox stops
''' Form1's checklist timers and resets its phases when cleared, and refuses activation in some
''' states by unchecking itself, which re-enters its own handler. The passenger button colours a
''' label by the boarded count against Form1.MaxPax. Leaving the ICAO box looks up that airport and
''' sets checklist's target coordinates, falling back to Form1's arrival point.
''' </summary>
Public Class Form3
  Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      Me.TopMost = True
      ' When StatusVolo is above zero the panel turns green; otherwise Button1 is shown, and it
      ' starts logging through Form1.START_LOG.
      If Form1.StatusVolo > 0 Then
            Me.BackColor = Color.Green
        Else
            Button1.Visible = True
        End If
        ' Only the On state is painted here, so at Transponder 0 the controls keep their designer
        ' look until ch_transpondermode runs.
        If Form1.Transponder = 1 Then
            ButtonTransp.BackColor = Color.Lime
            ButtonTransp.Text = "On"
            LabelTransp1.ForeColor = Color.Lime
            LabelTransp2.ForeColor = Color.Lime
            LabelTransp2.Text = "Sq: Ta-Ra"
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form1.START_LOG()
    End Sub

    Private Sub CHK_checkbox_CheckedChanged_1(sender As Object, e As EventArgs) Handles CHK_checkbox.CheckedChanged
        Try
            If CHK_checkbox.Checked = False Then
                Form1.TimerCHKrepeat.Enabled = False
                Form1.TimerCHKtasto.Enabled = False
                Form1.TimerCHK.Enabled = False
                ' Both checklist phase counters go back to zero so label_chk redraws from the
                ' start.
                Form1.CHK_fase = 0
                Form1.CHK_sottofase = 0
                checklist.label_chk()
            End If

            ' Unchecking the box in the two checks below fires CheckedChanged again, and that pass
            ' runs the unchecked branch above, which stops the three timers and resets the phases.
            If CHK_checkbox.Checked And Form1.CHK_fase <> 0 And Form1.StatusVolo < 3 Then
                checklist.label_chk()
                MsgBox("Checklist non attivabile in questa situazione")
                CHK_checkbox.Checked = False
            End If

            ' If the previous guard already unchecked the box, Checked is now False and this test
            ' fails, so only one message appears.
            If CHK_checkbox.Checked And Not funzioni_economiche.is_gestione_economica Then
                MsgBox("La checklist è prevista solo per i voli con gestione economica.")
                CHK_checkbox.Checked = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonTransp_Click(sender As Object, e As EventArgs) Handles ButtonTransp.Click
        ch_transpondermode()
    End Sub

    Private Sub ch_transpondermode()
        Try
            ' Transponder works as a two-state flag: 0 goes to 1 (Ta-Ra, lime) and any other value
            ' goes to 0 (StandBy, red). Each switch also sends a matching text message to the
            ' simulator.
            If Form1.Transponder = 0 Then
                Form1.Transponder = 1
                ButtonTransp.BackColor = Color.Lime
                ButtonTransp.Text = "On"
                LabelTransp1.ForeColor = Color.Lime
                LabelTransp2.ForeColor = Color.Lime
                LabelTransp2.Text = "Sq: Ta-Ra"
                funzioni_varie.send_FSmessage("MDA - Transponder Mode: Ta-Ra")

            Else
                Form1.Transponder = 0
                ButtonTransp.BackColor = Color.Red
                ButtonTransp.Text = "Off"
                LabelTransp1.ForeColor = Color.Red
                LabelTransp2.ForeColor = Color.Red
                LabelTransp2.Text = "Sq: StandBy"
                funzioni_varie.send_FSmessage("MDA - Transponder Mode: StandBy")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonLL_Click(sender As Object, e As EventArgs) Handles ButtonLL.Click
        Try
            ' The simulator command is sent before the flag changes, so if SetLL throws,
            ' LandingLight keeps its old value, nothing is saved, and the error is logged. The
            ' beacon button follows the same order.
            If Form1.LandingLight = 0 Then
                Form1.i.SetLL("ON")
                Form1.LandingLight = 1
            Else
                Form1.i.SetLL("OFF")
                Form1.LandingLight = 0
            End If
            funzioni_file.salva_dati_volo()
        Catch ex As Exception
            funzioni_varie.log_errori_fs("ERRORE in ButtonLL_Click", ex.ToString)
        End Try
    End Sub

    Private Sub ButtonBeacon_Click(sender As Object, e As EventArgs) Handles ButtonBeacon.Click
        Try
            If Form1.Beacon = 0 Then
                Form1.i.SetBeacon("ON")
                Form1.Beacon = 1
            Else
                Form1.i.SetBeacon("OFF")
                Form1.Beacon = 0
            End If
            funzioni_file.salva_dati_volo()
        Catch ex As Exception
            funzioni_varie.log_errori_fs("ERRORE in ButtonBeacon_Click", ex.ToString)
        End Try
    End Sub

    Private Sub ButtonCHK_Click(sender As Object, e As EventArgs) Handles ButtonCHK.Click
        Try
            ' CHK_mainfase cycles from 0 to 12: pressing at 12 gives 13, which wraps to 0. Timers
            ' from the old phase are stopped before the label is redrawn.
            Form1.CHK_mainfase += 1
            If Form1.CHK_mainfase = 13 Then Form1.CHK_mainfase = 0
            checklist.stop_any_timer()
            checklist.label_chk()
        Catch ex As Exception
            funzioni_varie.log_errori_fs("ERRORE in ButtonCHK_Click", ex.ToString)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            label_pax_pannellino()
        Catch ex As Exception
            funzioni_varie.log_errori_fs("ERRORE in Button PAX del pannellino", ex.ToString)
        End Try
    End Sub

    Sub label_pax_pannellino()
        Try
            Dim x As Integer
            LabelPaxpan.ForeColor = Color.Yellow
            funzioni_volo.controlla_maxpax()
            x = funzioni_economiche.get_pax_nolimit()
            LabelPaxpan.Text = "Pax: " & Format(x, "0") & "/" & Form1.MaxPax
            If funzioni_economiche.is_gestione_economica And Form1.chkCargo.CheckState = CheckState.Unchecked Then
                If x = 0 Then
                    MsgBox("Attenzione! Non hai imbarcato nessun passeggero!")
                Else
                    ' The percentage uses floating division. With MaxPax 100, x 35 gives 35% and
                    ' the label turns red, while x 90 gives 90% and the next test turns it lime.
                    ' Values from 40 to 80 leave it yellow.
                    If (x / Form1.MaxPax * 100) < 40 Then LabelPaxpan.ForeColor = Color.Red
                End If
                If (x / Form1.MaxPax * 100) > 80 And (x / Form1.MaxPax * 100) < 110 Then LabelPaxpan.ForeColor = Color.Lime
            End If
            ' Later checks override earlier colours in this order: cargo, then the RAD aircraft
            ' code, then non-economic mode forcing lime. Finally an overbooked count forces red
            ' over all of them.
            If Form1.chkCargo.CheckState <> CheckState.Unchecked Then
                LabelPaxpan.Text = "Volo Cargo"
                LabelPaxpan.ForeColor = Color.Beige
            End If
            If Form1.txtAereo.Text = "RAD" Then
                LabelPaxpan.Text = "Raduno Dalmevia"
                LabelPaxpan.ForeColor = Color.Blue
            End If
            If funzioni_economiche.is_gestione_economica = False Then
                LabelPaxpan.ForeColor = Color.Lime
            End If
            If x > Form1.MaxPax Then LabelPaxpan.ForeColor = Color.Red
        Catch ex As Exception
            funzioni_varie.log_errori_fs("ERRORE in Button PAX del pannellino", ex.ToString)
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            ' The average consumption for the current aircraft code is reloaded before
            ' controllo_consumi runs, so that check uses the code now in txtAereo.
            Form1.ConsumoMedioAereo = funzioni_file.get_consumo(Form1.txtAereo.Text)
            funzioni_varie.controllo_consumi()
        Catch ex As Exception
            funzioni_varie.log_errori_fs("ERRORE in Button consumi del pannellino", ex.ToString)
        End Try
    End Sub

    Private Sub txtIcaoInt_LostFocus(sender As Object, e As EventArgs) Handles txtIcaoInt.LostFocus
        ' The lookup runs only with at least three characters and status_linea equal to 1.
        ' Otherwise the intermediate stop is disabled and checklist targets the arrival
        ' coordinates latA and lonA.
        If txtIcaoInt.Text.Length >= 3 And Form1.status_linea = 1 Then
            ' This call sits outside the Try, so an exception it raises is not handled here.
            Dim res1 As Object = interfaccia_medgest.leggi_https2("https://www.airline.example/acars/interface.asp?pwd1=YOUR_PASSWORD&cod1=apt&cod2=" & txtIcaoInt.Text)
            Try
                ' The reply is split on '#' into name, latitude and longitude. A reply with fewer
                ' than three fields, or no reply at all, throws and lands in the Catch, which
                ' restores the arrival coordinates.
                Dim campi As String() = res1.Split(New Char() {"#"c})
                txtNomeInt.Text = campi(0)
                txtNomeInt.BackColor = Color.Green
                txtIcaoInt.BackColor = Color.Green
                checklist.latArrivo = campi(1)
                checklist.lonArrivo = campi(2)
                checklist.intermedio_Attivo = True
            Catch
                txtNomeInt.Text = "Non trovato"
                txtNomeInt.BackColor = Color.Gray
                txtIcaoInt.BackColor = Color.Gray
                checklist.latArrivo = Form1.latA
                checklist.lonArrivo = Form1.lonA
                checklist.intermedio_Attivo = False
            End Try
        Else
            checklist.latArrivo = Form1.latA
            checklist.lonArrivo = Form1.lonA
            txtNomeInt.Text = "Non utilizzato"
            txtNomeInt.BackColor = Color.Gray
            txtIcaoInt.BackColor = Color.Gray
            checklist.intermedio_Attivo = False
        End If
    End Sub
End Class
