' Live flight panel that shows data read through Form1.i, plus airport METARs and estimated
' finances for the current flight. Timer1 refreshes the METAR boxes for the departure, arrival and
' alternate ICAO fields on Form1 and redraws the financial labels. Timer2, only while
' Form1.status_fs is 1, fills the distance, ETE, fuel, speed, altitude, payload, wind and time
' labels. The form shares state with Form1: it disables Button10 while open and drives
' LabelPanel's text and colours. Timer1 resets the timestamp that Timer2's progress bar measures
' against. Minimizing to the tray stops Timer2, and double-clicking the tray icon restarts it.
Imports System.ComponentModel

Public Class Form2
    Dim wind As String
    Dim windSpeed As Double
    ''' <summary>
    ''' Rebuilt each tick from the simulator's UTC date parts, with seconds forced to zero because
    ''' only minutes are displayed.
    ''' </summary>
    Dim ora As Date
    Dim payload As Double
    ''' <summary>
    ''' Toggles between 0 and 1 on every Timer2 tick to alternate the panel colours.
    ''' </summary>
    Dim blink As Short = 0
    ''' <summary>
    ''' Time of the last load or Timer1 tick; the progress bar shows seconds elapsed since then as a
    ''' share of 60.
    ''' </summary>
    Dim data As Date
    ''' <summary>
    ''' Keeps its "00:00" start value, or the last computed value, whenever StatusVolo is not 3.
    ''' </summary>
    Dim FLtime As String = "00:00"

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        funzioni_volo.controlla_maxpax()

        NotifyIcon1.Visible = False

        ' Starts the 60-second progress window before the timers run.
        data = Now
        ' Button10 stays disabled while this form is open; Form2_Closing enables it again.
        Form1.Button10.Enabled = False

        txtMetarDep.Text = leggi_metar(Form1.txtIcaoDep.Text)
        txtMetarArr.Text = leggi_metar(Form1.txtIcaoArr.Text)
        txtMetarAlt.Text = leggi_metar(Form1.txtIcaoAlt.Text)

        ' LabelEco2 to LabelEco9 are blanked because gestione_economica fills them only when its
        ' conditions hold, so otherwise they stay empty.
        LabelEco2.Text = ""
        LabelEco3.Text = ""
        LabelEco4.Text = ""
        LabelEco5.Text = ""
        LabelEco6.Text = ""
        LabelEco7.Text = ""
        LabelEco8.Text = ""
        LabelEco9.Text = ""

        gestione_economica()

        Timer1.Start()
        Timer2.Start()

    End Sub

    Private Sub Form2_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Form1.Button10.Enabled = True
        ' Closing also hides the status label on Form1 that Timer2 drives.
        Form1.LabelPanel.Visible = False
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' When status_fs is not 1 nothing is refreshed, and every label keeps its last value.
        If Form1.status_fs = 1 Then
            Try
                ' Any exception from this call or from any later read in the block goes to the
                ' Catch, which switches both panel labels to the error state.
                test_status_FS(Form1.i)
                ' Percent of a 60-second window; for example, 30 s gives 50. Values outside 0 to
                ' 100 become 0, so 75 s, which gives 125, shows as an empty bar.
                Dim perc = (DateDiff("s", data, Now) * 100) / 60

                If perc < 0 Or perc > 100 Then
                    perc = 0
                End If

                ProgressBar1.Value = perc

                ' Alternating colours each tick make Form1's label flash between yellow and
                ' green-yellow.
                If blink = 0 Then
                    Form1.LabelPanel.Visible = True
                    LabelPanelErr.ForeColor = Color.Green
                    Form1.LabelPanel.BackColor = Color.Yellow
                    Form1.LabelPanel.Text = "Panel Working"
                    blink = 1
                ElseIf blink = 1 Then
                    LabelPanelErr.ForeColor = Color.Lime
                    Form1.LabelPanel.BackColor = Color.GreenYellow
                    Form1.LabelPanel.Text = "Panel Working"
                    blink = 0
                End If


                LabelPanelErr.Text = "NorteNor Panel Working"

                ' "000#.0" pads to four integer digits with one decimal, so 12.34 becomes
                ' "0012.3". Only the destination line carries the " nm" unit.
                Label1.Text = "Dist to dest: " & Format(Dist(Form1.i.getLat, Form1.i.getLon, Form1.latA, Form1.lonA), "000#.0") & " nm"
                Label2.Text = "Dist to alt : " & Format(Dist(Form1.i.getLat, Form1.i.getLon, Form1.latT, Form1.lonT), "000#.0")
                Label3.Text = "Dist to dep : " & Format(Dist(Form1.i.getLat, Form1.i.getLon, Form1.latP, Form1.lonP), "000#.0")

                Label4.Text = "ETE to dest : " & ETE(Form1.i) & " hh.mm"
                Label5.Text = "ETE to alt  : " & ETEalt(Form1.i)

                Label7.Text = "    Fuel Flow: " & Format(Form1.i.getFuelFlow, "000#")
                Label8.Text = "Tot Fuel     : " & Format(Form1.i.getTotalFuel, "000#")
                LabelFuelUsed.Text = "Tot Fuel Used: " & Format(get_Total_fuel_used(), "000#")
                Label9.Text = "Time to Empty: " & crea_ore_da_num(Form1.i.getAutonomia)

                txtHdg.Text = "Thdg: " & Format(Form1.i.GetHdg, "00#")

                LabelGS.Text = "GS     :  " & Format(Form1.i.getGS, "000#")
                LabelIAS.Text = "IAS    :  " & Format(Form1.i.getIAS, "000#")
                LabelTAS.Text = "TAS    :  " & Format(Form1.i.getTAS, "000#")
                LabelAlt.Text = "Alt    : " & Format(Form1.i.getAlt, "0000#")
                LabelVS.Text = "VS: " & Format(Form1.i.getVs, "0000#")
                LabelRadAlt.Text = "radAlt : " & Format(Form1.i.getRadarAlt, "0000#")
                LabelTemp.Text = "Temp/dp: " & Format(Form1.i.GetTemperature, "0#") & "/" & Format(Form1.i.GetDewPoint, "0#")

                payload = Form1.i.getPayload

                LabelStation.Text = "Tot station: " & Format(Form1.i.getStationNumber, "#")

                ' Unchecked has value 0 and so equals False. Checked and Indeterminate both take
                ' the cargo branch.
                If Form1.chkCargo.CheckState = False Then
                    LabelPayload.Text = "Payload kg : " & Format(payload, "0000#")
                    ' Above status 1 the passenger count is labelled as registered, otherwise as
                    ' presumed. The same call fills both cases.
                    If Form1.StatusVolo > 1 Then
                        LabelPax.Text = "Pax registr: " & Format(get_pax(), "0")
                    Else
                        LabelPax.Text = "Pax presume: " & Format(get_pax(), "0")
                    End If
                    ' The maximum passenger count is shown only in passenger mode.
                    LabelMaxPax.Text = "max pax    : " & Format(Form1.MaxPax, "0")
                Else
                    LabelPayload.Text = "Cargo   Kg : " & Format(payload, "0000#")
                    If Form1.StatusVolo > 1 Then
                        LabelPax.Text = "Pax registr: " & Format(get_pax(), "0")
                    Else
                        LabelPax.Text = "Pax presume: " & Format(get_pax(), "0")
                    End If
                End If

                ' Flight time is recomputed only while StatusVolo is 3.
                If Form1.StatusVolo = 3 Then
                    FLtime = date_diff(Form1.OraDfs, Form1.i.getDateTimeFsUTC)
                End If

                If Form1.i.isOverspeed = True Then
                    LabelOVERSPEED.Text = "OVERSPEED"
                Else
                    LabelOVERSPEED.Text = ""
                End If

                LabelFLtime.Text = "Flight Time: " & FLtime
                windSpeed = Form1.i.GetWindSpeed
                wind = "Wind: " & Form1.i.GetWindDirection.ToString("f0") & " deg at " & windSpeed.ToString("f0")
                txtWind.Text = wind
                LabelLat.Text = conv_GD(Form1.i.getLat, "LAT")
                LabelLon.Text = conv_GD(Form1.i.getLon, "LON")
                LabelTerrain.Text = "terrain: " & Form1.i.getSurface


                If Form1.status_fs = 1 Then
                    ora = New Date(Form1.i.getYearFsUTC, Form1.i.getMonthFsUTC, Form1.i.getDayFsUTC, Form1.i.getHourFsUTC, Form1.i.getMinuteFsUTC, 0, 0)
                    LabelTime.Text = Format(ora, "dd/MM/yyyy HH:mm")
                End If

                ' Above 99 the wind box turns red, above 49 yellow. A value such as 49.5 already
                ' counts as yellow because the test is strictly greater than 49.
                If windSpeed > 99 Then
                    txtWind.BackColor = Color.Red
                    txtWind.ForeColor = Color.Black
                ElseIf windSpeed > 49 Then
                    txtWind.BackColor = Color.Yellow
                    txtWind.ForeColor = Color.Black
                Else
                    txtWind.BackColor = Color.FromArgb(16, 24, 49)
                    txtWind.ForeColor = Color.Lime
                End If


            Catch ex As Exception
                ' On failure both labels turn red. The log gets a UTC timestamp, the full
                ' exception text and a separator line.
                LabelPanelErr.ForeColor = Color.Red
                LabelPanelErr.Text = "Panel Error"
                Form1.LabelPanel.Visible = True
                Form1.LabelPanel.BackColor = Color.Red
                Form1.LabelPanel.Text = "Panel Error"

                ScriviLogErroriSys(DateTime.UtcNow.ToString() & " - " & "Panel Error")
                ScriviLogErroriSys(ex.ToString)
                ScriviLogErroriSys("*************************************************************************")

            End Try
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Resetting this restarts the progress bar, so the bar shows time since the last METAR and
        ' finance refresh.
        data = Now
        txtMetarDep.Text = leggi_metar(Form1.txtIcaoDep.Text)
        txtMetarArr.Text = leggi_metar(Form1.txtIcaoArr.Text)
        txtMetarAlt.Text = leggi_metar(Form1.txtIcaoAlt.Text)
        gestione_economica()
    End Sub

    Sub gestione_economica()

        ' All three conditions are required. VB's And does not short-circuit, so
        ' is_gestione_economica() is called even when no flight is in progress.
        If Form1.VoloInCorso = True And is_gestione_economica() = True And Form1.status_fs = 1 Then

            LabelEco1.Text = "Financial (estimated)"
            Dim multe_other As Double
            multe_other = get_multe() + get_tax_volo_libero()

            If Form1.chkCargo.CheckState = False Then
                ' Format inserts the culture's thousands separator and Replace turns any comma
                ' into a dot. Under a comma-separator culture, 12345 with "000,000" becomes
                ' "012,345" and then "012.345".
                LabelEco2.Text = "Ticket uni € " & Replace(Format(get_prezzo_biglietto, "    000"), ",", ".")
                LabelEco3.Text = "Ticket tot € " & Replace(Format(get_prezzo_biglietto_TOT, "000,000"), ",", ".")
            Else
                ' In cargo mode LabelEco2 is not written, so it keeps either the blank from load
                ' or a ticket value from an earlier passenger refresh.
                LabelEco3.Text = "Cargoload  € " & Replace(Format(get_cargo_load(), "000,000"), ",", ".")
            End If

            ' Cost lines carry "€-" to mark them as deductions. The sign is part of the label
            ' text, not of the formatted value.
            LabelEco4.Text = "Insurance  €-" & Replace(Format(get_assicurazione, "000,000"), ",", ".")
            LabelEco5.Text = "Taxes Apt  €-" & Replace(Format(get_tax, "000,000"), ",", ".")
            LabelEco6.Text = "Maintenan. €-" & Replace(Format(get_manutenzione, "000,000"), ",", ".")
            LabelEco7.Text = "Other      €-" & Replace(Format(multe_other, "000,000"), ",", ".")
            LabelEco8.Text = "Fuel       €-" & Replace(Format(get_spesa_fuel, "000,000"), ",", ".")
            LabelEco9.Text = "TOT        € " & Replace(Format(get_TOT, "000,000"), ",", ".")

        End If

    End Sub

    ''' <summary>
    ''' Restores the form and restarts Timer2, reversing what Form2_Resize does on minimize.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

        Try
            Me.Show()
            Me.WindowState = FormWindowState.Normal
            NotifyIcon1.Visible = False
            Timer2.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Try
            If Me.WindowState = FormWindowState.Minimized Then
                ' The form is hidden to the tray only when menuSysTray is checked. Otherwise it
                ' minimizes normally and Timer2 keeps running.
                If Form1.menuSysTray.CheckState = CheckState.Checked Then
                    Me.WindowState = FormWindowState.Minimized
                    NotifyIcon1.Visible = True
                    Me.Hide()
                    ' Timer2 stops while the form is hidden, so no flight data is read. Timer1
                    ' keeps refreshing METARs and finances in the background.
                    Timer2.Enabled = False
                    ' Form1's label shows green "Panel Standby" until the tray icon is
                    ' double-clicked and Timer2 resumes.
                    Form1.LabelPanel.BackColor = Color.Green
                    Form1.LabelPanel.Text = "Panel Standby"
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub txtMetarDep_TextChanged(sender As Object, e As EventArgs) Handles txtMetarDep.TextChanged
    End Sub

    Private Sub LabelPanelErr_Click(sender As Object, e As EventArgs) Handles LabelPanelErr.Click

    End Sub

    Private Sub txtMetarArr_TextChanged(sender As Object, e As EventArgs) Handles txtMetarArr.TextChanged
    End Sub

    Private Sub txtMetarAlt_TextChanged(sender As Object, e As EventArgs) Handles txtMetarAlt.TextChanged
    End Sub

    Private Sub ProgressBar1_Click(sender As Object, e As EventArgs) Handles ProgressBar1.Click

    End Sub
End Class
