' Form1 routines that judge the transponder bonus, mirror transponder and light state onto Form3,
' show the QNH and temperature, and pick the cabin announcement language and passenger mode. The
' checklist routines move CHK_sottofase forward, either on a timer tick or when NumPad0 is
' pressed. The remaining handlers open web pages, navigate embedded browsers or toggle
' touch-and-go. All of these share form-level state such as StatusVolo, PuntiTransponder,
' Transponder, CHK_sottofase and TouchAndGO.
Option Explicit On
Imports NorteNorLIB
Imports System.Runtime.InteropServices
Imports System.Net.NetworkInformation
Imports System.Media
Imports System.Threading

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The Form3 label is refreshed first, so it updates even when a guard below returns early. A
    ''' penalty is only judged with economic management on, a date_diff result other than "00:00"
    ''' and the aircraft not on ground.
    ''' </summary>
    Public Sub controlli_transponder()
        Try
            Form3.LabelTransp1.Text = i.GetTransp
            Form3.LabelTransp1.Text = i.GetTransp

            If is_gestione_economica() = False Then Exit Sub

            tmp = date_diff(OraDpc, Date.UtcNow)
            If tmp = "00:00" Then Exit Sub
            If i.is_on_ground = True Then Exit Sub 'Solo in aria il transponder fa punti


            ' PuntiTransponder 2 means the bonus is still held. For example, StatusVolo 3,
            ' PuntiTransponder 2 and Transponder 0 set the points to 0, write one report line and
            ' save. On the next call the points are 0, so neither block runs again and the line is
            ' not repeated.
            If StatusVolo = 3 And PuntiTransponder = 2 Then
                If Transponder = 0 Then
                    PuntiTransponder = 0
                    Report_riga(codice("$$-") & "no-bonus transponder: Transponder in stand by durante il volo")
                    salva_dati_volo()
                End If
            End If

            ' At StatusVolo 7 the rule is reversed: a transponder still on (1) loses the bonus.
            If StatusVolo = 7 And PuntiTransponder = 2 Then
                If Transponder = 1 Then
                    PuntiTransponder = 0
                    Report_riga(codice("$$-") & "no-bonus transponder: Transponder acceso allo stop log")
                    salva_dati_volo()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any Transponder value other than 1 shows the red Off state on Form3.
    ''' </summary>
    Public Sub controllo_luci_transponder()
        Try
            If Transponder = 1 Then
                Form3.ButtonTransp.BackColor = Color.Lime
                Form3.ButtonTransp.Text = "On"
                Form3.LabelTransp1.ForeColor = Color.Lime
                Form3.LabelTransp2.ForeColor = Color.Lime
                Form3.LabelTransp2.Text = "Sq: Ta-Ra"
            Else
                Form3.ButtonTransp.BackColor = Color.Red
                Form3.ButtonTransp.Text = "Off"
                Form3.LabelTransp1.ForeColor = Color.Red
                Form3.LabelTransp2.ForeColor = Color.Red
                Form3.LabelTransp2.Text = "Sq: StandBy"
            End If

            ' Beacon and landing light are only ever sent "ON" here; a value of 0 sends nothing
            ' and leaves them as they are.
            If Beacon = 1 Then
                i.SetBeacon("ON")
            End If

            If LandingLight = 1 Then
                i.SetLL("ON")
            End If

        Catch ex As Exception

        End Try
    End Sub
    Public Sub set_QNH()
        Try

            ' A zero pressure reading is treated like no simulator link and hides the label.
            If status_fs = 0 Or i.getBaro = 0 Then
                LabelQNH.Visible = False
            Else
                LabelQNH.Visible = True
                ' The hPa value is also shown in inHg: 1013 * 0.02953 = 29.91389, which is
                ' formatted to "29.91", giving "QNH: 1013 (29.91)".
                LabelQNH.Text = "QNH: " & i.getBaro & " (" & FormatNumber(i.getBaro * 0.02953, 2) & ")"
            End If

            ' A reading of exactly 0 hides the temperature label the same way as a missing link.
            If status_fs = 0 Or i.getTemp = 0 Then
                LabelTemp.Visible = False
            Else
                LabelTemp.Visible = True
                LabelTemp.Text = "Temp: " & i.getTemp & "° C"
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' With economic management on, the checked menu item sets the language, and fewer than 15
    ''' passengers also sets prop4pax. With it off, 4 or more passengers set prop4pax and 2 or 3 set
    ''' prop2pax. These flags are only ever set True here.
    ''' </summary>
    Public Sub controlli_Voci_Hostess()
        Try
            If is_gestione_economica() = True And MenuVociHostess.Checked = True Then
                If get_pax() < 15 Then prop4pax = True
                LANG_VociHostess = "ITA"
                gestisci_voci_hostess()
            End If
            If is_gestione_economica() = True And MenuVociHostessENG.Checked = True Then
                If get_pax() < 15 Then prop4pax = True
                LANG_VociHostess = "ENG"
                gestisci_voci_hostess()
            End If
            'Attivazione hostess senza gestione eco
            'ITALIANO
            If is_gestione_economica() = False And MenuVociHostess.Checked = True And get_pax() >= 4 Then
                LANG_VociHostess = "ITA"
                prop4pax = True
                gestisci_voci_hostess()
            End If
            If is_gestione_economica() = False And MenuVociHostessENG.Checked = True And get_pax() >= 4 Then
                LANG_VociHostess = "ENG"
                prop4pax = True
                gestisci_voci_hostess()
            End If
            ' The 2–3 passenger case always uses ITA, even if the English item is checked. For
            ' example, ENG checked with 3 passengers gives ITA and prop2pax; 0 or 1 passenger
            ' triggers nothing.
            If is_gestione_economica() = False And (MenuVociHostess.Checked = True Or MenuVociHostessENG.Checked = True) And (get_pax() = 2 Or get_pax() = 3) Then
                LANG_VociHostess = "ITA"
                prop2pax = True
                gestisci_voci_hostess()
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in Controlli_Voci_Hostess", ex.ToString)
        End Try
    End Sub

    Public Sub controlli_CHK()
        Try
            ' The checklist runs only when economic management and the Form3 checkbox are both on.
            If is_gestione_economica() = True And Form3.CHK_checkbox.Checked = True Then
                gestisci_chk()
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in CHKLIST", ex.ToString)
        End Try
    End Sub

    Private Sub TimerCHK_Tick(ByVal sender As System.Object, ByVal e As EventArgs) Handles TimerCHK.Tick
        Try
            ' Each tick advances the same counter that the NumPad0 timer also increments.
            CHK_sottofase += 1
        Catch ex As Exception
            log_errori_fs("ERRORE in TIMER CHKLIST", ex.ToString)
        End Try
    End Sub

    Private Sub TimerCHKrepeat_Tick(ByVal sender As System.Object, ByVal e As EventArgs) Handles TimerCHKrepeat.Tick
        Try
            playsound(repeat_sound)
        Catch ex As Exception
            log_errori_fs("ERRORE in TIMER CHKLIST REPEAT", ex.ToString)
        End Try
    End Sub

    Private Sub TimerCHKtasto_Tick(ByVal sender As System.Object, ByVal e As EventArgs) Handles TimerCHKtasto.Tick
        Try
            ' Any nonzero result counts, so holding the key across several ticks advances one
            ' substep per tick.
            If GetAsyncKeyState(Keys.NumPad0) <> 0 Then
                CHK_sottofase += 1
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in TIMER CHKLIST TASTO", ex.ToString)
        End Try
    End Sub
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button12.Click
        Form3.Visible = True
    End Sub
	Private Sub MenuVociHostess_Click(sender As Object, e As EventArgs) Handles MenuVociHostess.Click
		' Unchecking the other language keeps at most one selected, and stopping audio cuts any
		' announcement already playing.
		MenuVociHostessENG.Checked  = False

		My.Computer.Audio.Stop()
	End Sub
	Private Sub MenuVociHostessENG_Click(sender As Object, e As EventArgs) Handles MenuVociHostessENG.Click
		MenuVociHostess.Checked  = False
		My.Computer.Audio.Stop()
	End Sub
	Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
		' The tutorial page opens in the default handler through the shell application object.
		CreateObject("shell.application").open("https://www.virtualairline.example/gest3/acars/tutorial/tutorial_msfs_01.html")
	End Sub
	Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
		CreateObject("shell.application").open("https://www.virtualairline.example/gest3/acars/tutorial/tutorial_msfs_vfr_01.html")
	End Sub
	Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
		 ' The track list is filtered by the matr value typed in txtMatr.
		 CreateObject("shell.application").open("https://www.virtualairline.example/gest3/acars/acars_track_list.asp?matr=" & txtMatr.Text)
	End Sub
	Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
		' The label is cleared before the delete request, so it is empty whatever the request
		' returns.
		LabelMail.Text = ""
		leggi_https2("https://www.virtualairline.example/gest3/common/aggiorna_mail.asp?matr=" & txtMatr.Text & "&act=del")
	End Sub
	Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
		' MAIL_CRIP is passed as the pwd query value of the embedded mail page.
		WebBrowser5.Url = New Uri("https://www.virtualairline.example/gest3/acars/acars_mail_local.asp?pwd=" & MAIL_CRIP)
	End Sub
	Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
		WebBrowser6.Url = New Uri("https://www.virtualairline.example/gest3/acars/acars_news_local.asp?pwd=" & MAIL_CRIP)
		' TimerAss is set to fire every 5000 ms, that is 5 seconds.
		TimerAss.Interval = 5000
	End Sub
	Private Sub LabelInter1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabelInter1.LinkClicked
		CreateObject("shell.application").open("https://www.virtualairline.example/gest3/lirf/FSAcars_report.asp")
	End Sub
	Private Sub LabelInter2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabelInter2.LinkClicked
		leggi_https2("https://www.virtualairline.example/gest3/common/controllo_interfaccia.asp?matr=" & txtMatr.Text & "&act=del")
		TimerAss.Interval = 5000
	End Sub
	Private Sub ATTIVATouchAndGoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ATTIVATouchAndGoToolStripMenuItem.Click
		' The flag and the label's visibility are flipped together, so the label shows exactly
		' while touch-and-go is active.
		If TouchAndGO = False Then
			TouchAndGO = True
			LabelTouchAndGo.Visible = True
		Else
			TouchAndGO = False
			LabelTouchAndGo.Visible = False
		End If
	End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
