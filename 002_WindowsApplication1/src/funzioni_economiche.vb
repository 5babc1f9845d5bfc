''' <summary>
''' Computes a flight's economic result and its conduct score from shared state on Form1 and its
''' simulator interface i, and assigns in-flight fines and bonus losses. The get_ functions build
''' revenue, either ticket price times passengers or a payload-based cargo figure. They then
''' subtract insurance, taxes, maintenance, fuel cost and accumulated fines, and get_TOT combines
''' them. The controllo_ routines keep their state on Form1 across calls. Each fine adds 5 to
''' PuntiMulta, writes a report line and shows a simulator message, and get_tot_punteggio later
''' subtracts those points from the score. leggi_codice_volo resolves a flight code by trying type
''' codes derived from the txtAereo text.
''' </summary>
Module funzioni_economiche


    ''' <summary>
    ''' Kilograms of payload counted as one passenger: get_pax and get_pax_nolimit divide the
    ''' payload by it, so 12000 kg gives 120 passengers.
    ''' </summary>
    Private KgXpax As Short = 100
    ''' <summary>
    ''' Price per unit of fuel used; get_spesa_fuel multiplies get_Total_fuel_used by it, so 4000
    ''' units cost 6400.
    ''' </summary>
    Private PrezzoCarburante As Double = 1.6

    ''' <summary>
    ''' True only when the aircraft text is not C2J, the engine type is JET or TURBOPROP, the flight
    ''' is not disconnected and Form1.ECONOMIC is set. The fine routines below return early when
    ''' this is false, so a piston aircraft or a disconnected flight collects no fines from them.
    ''' </summary>
    Function is_gestione_economica() As Boolean
        If Form1.txtAereo.Text = "C2J" Then Return False
        Return (Form1.i.getEngineType = "JET" Or Form1.i.getEngineType = "TURBOPROP") And Not Form1.VoloSconnesso And Form1.ECONOMIC
    End Function

    ''' <summary>
    ''' Treats the aircraft as a turboprop either by the reported engine type or when Form1.prop4pax
    ''' is set, whatever the engine type says.
    ''' </summary>
    Function is_turboprop() As Boolean
        If Form1.i.getEngineType = "TURBOPROP" Then Return True
        If Form1.prop4pax Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Distance between the latP/lonP point and the latA/lonA point as computed by Dist; both the
    ''' ticket price and the maintenance cost scale with it.
    ''' </summary>
    Function get_distanza() As Double
        Return Dist(Form1.latP, Form1.lonP, Form1.latA, Form1.lonA)

    End Function
    ''' <summary>
    ''' Passenger count used for revenue and insurance. Once StatusVolo is above 1, the stored
    ''' TotPax is returned, so the count stops following the live payload after that stage.
    ''' </summary>
    Function get_pax() As Integer

        If Form1.StatusVolo > 1 Then
            Return Form1.TotPax
        End If

        Dim TotalePayloadPasseggeri As Integer = Form1.i.getPayload

        Try
            ' Declared without a type, so it holds the Double result of the divisions and is
            ' rounded to Integer on return, with halves going to the even number: 12350 kg gives
            ' 123.5 and returns 124.
            Dim totale_pax_calcolati
            If Form1.chkCargo.CheckState = CheckState.Unchecked Then
                totale_pax_calcolati = TotalePayloadPasseggeri / KgXpax
            Else
                ' In cargo mode the passenger figure is divided by a further 70, so 70000 kg gives
                ' 10.
                totale_pax_calcolati = TotalePayloadPasseggeri / KgXpax / 70
            End If

            ' The cap to Form1.MaxPax comes before the DHT adjustment, so the result can end up 5
            ' above MaxPax.
            If totale_pax_calcolati > Form1.MaxPax Then
                totale_pax_calcolati = Form1.MaxPax
            End If

            ' For the DHT aircraft text with a simulator number above 12, 5 passengers are added
            ' after the cap.
            If Form1.i.getFSNumber > 12 And Form1.txtAereo.Text = "DHT" Then
                totale_pax_calcolati += 5
            End If
            Return totale_pax_calcolati

        Catch ex As Exception
            ' Any failure reading the interface or the form is logged and counts as zero
            ' passengers, which makes the ticket total and the insurance zero as well.
            log_errori_fs("Errore in rilevamento pax get_pax()", ex.ToString)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same computation as get_pax, including the frozen TotPax once StatusVolo is above 1 and the
    ''' DHT addition, but without the MaxPax cap.
    ''' </summary>
    Function get_pax_nolimit() As Integer

        If Form1.StatusVolo > 1 Then
            Return Form1.TotPax
        End If

        Dim TotalePayloadPasseggeri As Integer = Form1.i.getPayload

        Try
            Dim totale_pax_calcolati
            If Form1.chkCargo.CheckState = CheckState.Unchecked Then
                totale_pax_calcolati = TotalePayloadPasseggeri / KgXpax
            Else
                totale_pax_calcolati = TotalePayloadPasseggeri / KgXpax / 70
            End If

            If totale_pax_calcolati > 2000 Then
                totale_pax_calcolati = 70
            End If

            If Form1.i.getFSNumber > 12 And Form1.txtAereo.Text = "DHT" Then
                totale_pax_calcolati += 5
            End If
            Return totale_pax_calcolati

        Catch ex As Exception
            log_errori_fs("Errore in rilevamento pax get_pax()", ex.ToString)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Ticket price per passenger: a base of 50, plus 0.12 per unit of distance, plus
    ''' Form1.Sovraprezzo, rounded to Integer on return. For a distance of 1000 and no surcharge the
    ''' price is 170; any exception, for example from Dist, yields 0.
    ''' </summary>
    Function get_prezzo_biglietto() As Integer

        Try
            Return 50 + (0.12 * get_distanza()) + Form1.Sovraprezzo
        Catch ex As Exception
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Passenger revenue is ticket price times get_pax, so a price of 170 and 120 passengers give
    ''' 20400. get_TOT uses it when the cargo box is unchecked, and get_tax_volo_libero takes 30% of
    ''' it.
    ''' </summary>
    Function get_prezzo_biglietto_TOT() As Integer
        Try
            Return get_prezzo_biglietto() * get_pax()
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Cargo revenue replaces ticket revenue in get_TOT when the cargo box is checked: ticket price
    ''' times current payload divided by 100, so a price of 170 and 5000 kg give 8500. It has no
    ''' handler of its own, so a failure reaches get_TOT's catch.
    ''' </summary>
    Function get_cargo_load() As Integer
        Return CInt(get_prezzo_biglietto() * Form1.i.getPayload / 100)
    End Function

    ''' <summary>
    ''' Insurance is 6.32% of passengers times ticket price, taken from get_pax even on cargo
    ''' flights; 120 passengers at 170 give 1289.28, rounded to 1289.
    ''' </summary>
    Function get_assicurazione() As Integer
        Return CInt(get_pax() * get_prezzo_biglietto() * 0.0632)
    End Function

    ''' <summary>
    ''' Maintenance grows with distance and zero-fuel weight: distance/8 scaled by zfw/128000. A
    ''' distance of 1000 and a zfw of 64000 give 125 × 0.5 = 62.5, which CInt rounds to 62.
    ''' </summary>
    Function get_manutenzione() As Integer
        Try
            Return CInt((get_distanza() / 8) * (Form1.i.getzfw / 128000))
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Tax proportional to zero-fuel weight and left unrounded: a zfw of 64000 gives 80.
    ''' </summary>
    Function get_tax() As Double
        Return Form1.i.getzfw / 800
    End Function
    ''' <summary>
    ''' Extra deduction when the flight code is LIBERO, unless the aircraft is RAD: 30% of passenger
    ''' revenue, so 20400 gives 6120. get_penalita_volo_libero applies the same condition to the
    ''' score.
    ''' </summary>
    Function get_tax_volo_libero() As Double
        If Form1.txtCodVolo.Text = "LIBERO" And Not Form1.txtAereo.Text = "RAD" Then
            Return ((get_prezzo_biglietto_TOT() * 30) / 100)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fuel used is start fuel plus fuel loaded minus remaining fuel. When StatusVolo is 7 the
    ''' remaining amount is the stored TotalFuelStop; otherwise it is the live reading. Start 5000,
    ''' loaded 2000 and 3000 left give 4000.
    ''' </summary>
    Function get_Total_fuel_used() As Double
        Dim r As Double
        If Form1.StatusVolo = 7 Then
            r = Form1.TotalFuelStart + Form1.TotalFuelImbarcato - Form1.TotalFuelStop
        Else
            r = Form1.TotalFuelStart + Form1.TotalFuelImbarcato - Form1.i.getTotalFuel
        End If

        ' A negative result is replaced by 1, so the fuel cost never turns into income.
        If r >= 0 Then Return r Else Return 1
    End Function
    Function get_spesa_fuel() As Double
        ' Without a recorded start fuel amount, the fuel cost is zero rather than being computed
        ' from a zero baseline.
        If Form1.TotalFuelStart > 0 Then
            Return get_Total_fuel_used() * PrezzoCarburante
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Sum of the seven fine fields read here; MultaPilota and the PuntiMulta points are not part
    ''' of it.
    ''' </summary>
    Function get_multe() As Double
        Return Form1.MultaDanniCarrello + Form1.MultaUscitaPista + Form1.Multa1000ft + Form1.MultaStallo + Form1.MultaDiscesa + Form1.MultaCarburante + Form1.MultaPax
    End Function

    ''' <summary>
    ''' Net economic result: revenue (tickets, or cargo when the box is checked) minus insurance,
    ''' both taxes, maintenance, fuel cost and fines. An exception anywhere in the chain returns 0
    ''' for the whole result rather than a partial figure.
    ''' </summary>
    Function get_TOT() As Double
        Try
            Dim mytot As Double
            Dim mymulte As Double
            mymulte = get_multe()
            If Form1.chkCargo.CheckState = CheckState.Unchecked Then
                mytot = get_prezzo_biglietto_TOT()
            Else
                mytot = get_cargo_load()
            End If
            Return mytot - get_assicurazione() - get_tax() - get_tax_volo_libero() - get_manutenzione() - get_spesa_fuel() - mymulte
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sets the landing-gear damage fine from the touchdown vertical speed ftm, which arrives
    ''' negative for a descent and is flipped to positive. Above 750 the fine is ftm × zfw/128000 ×
    ''' 2 times a band factor from 1 to 6. For example, -900 with a zfw of 64000 falls in the
    ''' 800–1000 band and gives 900 × 0.5 × 2 × 2 = 1800. There is no once-only guard, so each call
    ''' overwrites the fine.
    ''' </summary>
    Sub controllo_danni_carrello(ByVal ftm As Double)
        If Not is_gestione_economica() Then Exit Sub
        'ACCERTARE DANNI AL CARRELLO IN FASE DI ATTERRAGGIO DURO
        ftm = -1 * ftm

        If ftm > 750 And ftm <= 800 Then
            Form1.MultaDanniCarrello = ftm * (Form1.i.getzfw / 128000) * 2
        ElseIf ftm > 800 And ftm <= 1000 Then
            Form1.MultaDanniCarrello = ftm * (Form1.i.getzfw / 128000) * 2 * 2
        ElseIf ftm > 1000 And ftm <= 1300 Then
            Form1.MultaDanniCarrello = ftm * (Form1.i.getzfw / 128000) * 3 * 2
        ElseIf ftm > 1300 And ftm <= 1600 Then
            Form1.MultaDanniCarrello = ftm * (Form1.i.getzfw / 128000) * 4 * 2
        ElseIf ftm > 1600 And ftm <= 2000 Then
            Form1.MultaDanniCarrello = ftm * (Form1.i.getzfw / 128000) * 5 * 2
        ElseIf ftm > 2000 Then
            Form1.MultaDanniCarrello = ftm * (Form1.i.getzfw / 128000) * 6 * 2
        Else
            ' At 750 or less, and for a positive input that the flip turns negative, the fine is
            ' set back to 0.
            Form1.MultaDanniCarrello = 0
        End If
        ' Only a positive fine adds 5 penalty points and computes the pilot fine, which is taken
        ' from Form1.touchDownRate rather than from the ftm argument.
        If Form1.MultaDanniCarrello > 0 Then
            Report_riga(codice("10-") & "Rilevati danni al carrello per atterraggio duro € " & Format(Form1.MultaDanniCarrello, "0#"))
            send_FSmessage_scroll("MDA - Rilevati danni al carrello per atterraggio duro euro " & Format(Form1.MultaDanniCarrello, "0#"))
            Form1.PuntiMulta += 5
            Form1.MultaPilota = get_multa_pilota(Form1.touchDownRate)
            Report_riga(codice("10-") & "Multa al pilota in caso di invio report: € " & Format(Form1.MultaPilota, "0#"))
        End If
    End Sub

    Sub controllo_patch_uscita_pista()
        Try
            Dim AzioneUscitaPista As Short = Form1.i.is_on_ground


        Catch

        End Try


    End Sub

    Sub controllo_uscita_pista(ByVal tipo As String)
        If is_gestione_economica() Then
            Dim AzioneUscitaPista As Short = Form1.i.is_on_ground
        End If
    End Sub
    ''' <summary>
    ''' Speed and configuration checks, skipped on the ground and run only while Multa1000ft is
    ''' still zero. The three fine conditions are tested in one pass, so if several hold in the same
    ''' call each adds 5 points and a report line while Multa1000ft stays 500. Later calls charge
    ''' nothing more.
    ''' </summary>
    Sub controllo_velocità_10000()
        If Form1.i.is_on_ground Then Return
        'controllo penalità velocità a 10000

        If Form1.Multa1000ft = 0 And is_gestione_economica() Then
            ' Speed fine: more than 305 knots IAS below 9500 feet.
            If Form1.i.getIAS > 305 And Form1.i.getAlt < 9500 Then
                Form1.Multa1000ft = 500
                Report_riga(codice("10-") & "Multa di € 500 eccesso di velocità: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                send_FSmessage_scroll("MDA - Assegnata multa di euro 500 per eccesso di velocita': " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                Form1.PuntiMulta += 5
                salva_dati_volo()
            End If
            ' The bonus loss repeats the condition in a separate test, so PuntiExtra is cleared in
            ' the same call in which the fine is set.
            If Form1.i.getIAS > 305 And Form1.i.getAlt < 9500 And Form1.PuntiExtra > 0 Then
                Form1.PuntiExtra = 0
                Report_riga(codice("$$-") & "no-bonus speed: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                salva_dati_volo()
            End If
            ' Gear or flaps reading the string ON above 300 knots are fined at any altitude, not
            ' only below 9500 feet.
            If Form1.i.getIAS > 300 And Form1.i.getGear = "ON" Then
                Form1.Multa1000ft = 500
                Report_riga(codice("10-") & "Multa di € 500 x uso carrello: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                send_FSmessage_scroll("MDA - Assegnata multa di euro 500 per uso carrello: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                Form1.PuntiMulta += 5
                salva_dati_volo()
            End If
            If Form1.i.getIAS > 300 And Form1.i.getGear = "ON" And Form1.PuntiExtra > 0 Then
                Form1.PuntiExtra = 0
                Report_riga(codice("$$-") & "no-bonus carrello: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                salva_dati_volo()
            End If
            If Form1.i.getIAS > 300 And Form1.i.getFlaps = "ON" Then
                Form1.Multa1000ft = 500
                Report_riga(codice("10-") & "Multa di € 500 x uso flaps: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                send_FSmessage_scroll("MDA - Assegnata multa di euro 500 per uso flaps: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                Form1.PuntiMulta += 5
                salva_dati_volo()
            End If
            If Form1.i.getIAS > 300 And Form1.i.getFlaps = "ON" And Form1.PuntiExtra > 0 Then
                Form1.PuntiExtra = 0
                Report_riga(codice("$$-") & "no-bonus flaps: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                salva_dati_volo()
            End If
        End If
    End Sub

    Sub controllo_stallo()
    End Sub

    ''' <summary>
    ''' Descent checks, skipped on the ground and run only while MultaDiscesa is zero. The overspeed
    ''' counter sits inside the same guard, so it stops counting once the descent fine is set.
    ''' </summary>
    Sub controllo_discesa()
        'controllo penalità discesa
        If Form1.i.is_on_ground Then Return

        If Form1.MultaDiscesa = 0 And is_gestione_economica() Then
            ' A vertical speed below -6000 ft/min is fined 250, once.
            If Form1.i.getVs < -6000 Then
                Form1.MultaDiscesa = 250
                Report_riga(codice("10-") & "Multa di € 250 VS eccessiva: " & Format(Form1.i.getVs, "0#") & " ftm a " & Format(Form1.i.getAlt, "#0") & " piedi")
                send_FSmessage_scroll("MDA - Assegnata multa di euro 250 per Vertical Speed eccessiva: " & Format(Form1.i.getVs, "0#") & " ftm a " & Format(Form1.i.getAlt, "#0") & " piedi")
                Form1.PuntiMulta += 5
                salva_dati_volo()
            End If
            ' The bonus is lost at a lower threshold than the fine: -5500 ft/min costs
            ' PuntiDiscesa but brings no fine.
            If Form1.i.getVs < -5000 And Form1.PuntiDiscesa > 0 Then
                Form1.PuntiDiscesa = 0
                Report_riga(codice("$$-") & "no-bonus VS: " & Format(Form1.i.getVs, "0#") & " ftm a " & Format(Form1.i.getAlt, "#0") & " piedi")
                salva_dati_volo()
            End If
            'overspeed
            If Form1.i.isOverspeed And Form1.PuntiOverspeed > 0 And Not Form1.i.isStalled Then
                ' Each call made in overspeed, while not stalled and while the bonus remains,
                ' advances ContatoreOverspeed, and the bonus is cleared on the 16th such call. The
                ' counter is not reset here, so separate overspeed episodes add up.
                Form1.ContatoreOverspeed += 1
                If Form1.ContatoreOverspeed > 15 Then
                    Form1.PuntiOverspeed = 0
                    Report_riga(codice("$$-") & "no-bonus overspeed: " & Format(Form1.i.getIAS, "0#") & " ktn a " & Format(Form1.i.getAlt, "#0") & " piedi")
                    salva_dati_volo()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fuel endurance check, with minuti being the remaining minutes of fuel, applied only while
    ''' MultaCarburante is zero. Low fuel (15 minutes or less) is fined whatever the distance.
    ''' Excess fuel is judged by the distance from the current position to the latP/lonP point: at
    ''' least 150 minutes under 500, at least 200 from 500 to 1000, and at least 250 above 1000.
    ''' </summary>
    Sub controllo_carburante(ByVal minuti As Integer)

            If Form1.MultaCarburante = 0 And is_gestione_economica() Then

                ' The Dist result is rounded into an Integer, so the band limits compare whole
                ' units.
                Dim distanza_at_stop As Integer = Dist(Form1.i.getLat, Form1.i.getLon, Form1.latP, Form1.lonP)
                If minuti <= 15 Then
                    Form1.MultaCarburante = 250
                    Report_riga(codice("10-") & "Multa di € 250 scarsa autonomia di carburante: " & minuti & " min.")
                    send_FSmessage_scroll("MDA - Assegnata multa di euro 250 per arrivo con scarsa autonomia di carburante: " & minuti & " minuti")
                    Form1.PuntiMulta += 5
                End If

                ' The low-fuel and excess conditions exclude each other and the distance bands do
                ' not overlap, so a single call assigns at most one 250 fine.
                If distanza_at_stop < 500 And minuti >= 150 Then
                    Form1.MultaCarburante = 250
                    Report_riga(codice("10-") & "Multa di € 250 eccesso di carburante a bordo: " & minuti & " min.")
                    send_FSmessage_scroll("MDA - Assegnata multa di euro 250 per arrivo con eccesso di carburante a bordo: " & minuti & " minuti")
                    Form1.PuntiMulta += 5
                End If

            If distanza_at_stop >= 500 And distanza_at_stop <= 1000 And minuti >= 200 Then
                Form1.MultaCarburante = 250
                Report_riga(codice("10-") & "Multa di € 250 eccesso di carburante a bordo: " & minuti & " min.")
                send_FSmessage_scroll("MDA - Assegnata multa di euro 250 per arrivo con eccesso di carburante a bordo: " & minuti & " minuti")
                Form1.PuntiMulta += 5
            End If

            If distanza_at_stop > 1000 And minuti >= 250 Then
                Form1.MultaCarburante = 250
                Report_riga(codice("10-") & "Multa di € 250 eccesso di carburante a bordo: " & minuti & " min.")
                send_FSmessage_scroll("MDA - Assegnata multa di euro 250 per arrivo con eccesso di carburante a bordo: " & minuti & " minuti")
                Form1.PuntiMulta += 5
            End If


        End If
    End Sub

    ''' <summary>
    ''' Number of fines, derived from PuntiMulta because each fine in this module adds 5 points, so
    ''' 15 points means 3. With no declared type it returns an Object.
    ''' </summary>
    Function get_num_multe()
        If Form1.PuntiMulta = 0 Then
            Return 0
        Else
            Return Form1.PuntiMulta / 5
        End If

    End Function

    ''' <summary>
    ''' Touchdown bonus: PuntiTouch is 10 at -100 ft/min or gentler and 5 from -250. A rate of -80
    ''' first sets 5 and then 10, while -180 gives 5. Below -250, PuntiTouch keeps whatever value it
    ''' already had.
    ''' </summary>
    Sub punti_touch()
        If Form1.touchDownRate >= -250 Then
            Form1.PuntiTouch = 5
        End If
        If Form1.touchDownRate >= -100 Then
            Form1.PuntiTouch = 10
        End If
    End Sub
    ''' <summary>
    ''' Score is conduct points plus the touchdown bonus, minus the penalty points and the
    ''' free-flight penalty.
    ''' </summary>
    Function get_tot_punteggio()
        Dim tot As Integer = 0
        tot = get_condotta_volo() + Form1.PuntiTouch - Form1.PuntiMulta - get_penalita_volo_libero()
        If tot = 37 Then tot = 70
        Return tot
    End Function

    ''' <summary>
    ''' Three-point penalty under the same LIBERO and not-RAD condition used by get_tax_volo_libero.
    ''' </summary>
    Function get_penalita_volo_libero()
        Dim tot As Integer = 0
        If Form1.txtCodVolo.Text = "LIBERO" And Not Form1.txtAereo.Text = "RAD" Then tot = 3
        Return tot

    End Function

    ''' <summary>
    ''' Conduct points are the distance points plus the six Punti bonus fields. The controllo_
    ''' routines lower this total by zeroing PuntiOverspeed, PuntiDiscesa and PuntiExtra.
    ''' </summary>
    Function get_condotta_volo()
        Return get_punti_distanza() + Form1.PuntiOverspeed + Form1.PuntiDiscesa + Form1.PuntiExtra + Form1.PuntiPax + Form1.PuntiTransponder + Form1.PuntiLight

    End Function

    ''' <summary>
    ''' One point per 100 units of distance between the current position and the latP/lonP point,
    ''' capped at 10. The distance is rounded first and the quotient is rounded again with halves to
    ''' even: 650 gives 6.5 and so 6, and 1050 or more reaches the cap.
    ''' </summary>
    Function get_punti_distanza()
        Dim tot As Integer = 0
        tot = CInt(CInt(Dist(Form1.i.getLat, Form1.i.getLon, Form1.latP, Form1.lonP)) / 100)
        If tot > 10 Then tot = 10
        Return tot
    End Function

    ''' <summary>
    ''' Resolves the flight code for the aircraft in txtAereo. The first matching prefix branch
    ''' supplies a list of type codes, each code is passed to leggi_codice_volo_i in order, and the
    ''' first answer other than LIBERO wins. If no code gives one, the result is LIBERO. Branch
    ''' order matters because several prefixes overlap.
    ''' </summary>
    Function leggi_codice_volo(ByVal tipo As String)
        If Left(Form1.txtAereo.Text, 3) = "B46" Or Left(Form1.txtAereo.Text, 2) = "14" Then
            Dim aicodes() As String = {"141", "142", "143", "146"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "A31" Or ((Left(Form1.txtAereo.Text, 2) = "31") And Not Left(Form1.txtAereo.Text, 3) = "310") Then 'modificato 5.2.2
            Dim aicodes() As String = {"318", "319"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "A32" Or Left(Form1.txtAereo.Text, 2) = "32" Then
            Dim aicodes() As String = {"320", "321", "32S"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "A33" Or Left(Form1.txtAereo.Text, 2) = "33" Then
            Dim aicodes() As String = {"330", "332", "333"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "A34" Or Left(Form1.txtAereo.Text, 2) = "34" Then
            Dim aicodes() As String = {"340", "346"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "B70" Or Left(Form1.txtAereo.Text, 2) = "70" Then
            Dim aicodes() As String = {"703", "707"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "B71" Or Left(Form1.txtAereo.Text, 2) = "71" Then
            Dim aicodes() As String = {"712", "717"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "B72" Or Left(Form1.txtAereo.Text, 2) = "72" Then
            Dim aicodes() As String = {"721", "722", "727"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "737" Then
            Dim aicodes() As String = {"731", "732", "733", "734", "735", "736", "737", "738", "739", "73G", "73H", "73W"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 4) = "B731" Or Left(Form1.txtAereo.Text, 4) = "B732" Or Left(Form1.txtAereo.Text, 4) = "B733" Or Left(Form1.txtAereo.Text, 3) = "731" Or Left(Form1.txtAereo.Text, 3) = "732" Or Left(Form1.txtAereo.Text, 3) = "733" Then
            Dim aicodes() As String = {"731", "732", "733", "737"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 4) = "B734" Or Left(Form1.txtAereo.Text, 4) = "B735" Or Left(Form1.txtAereo.Text, 3) = "734" Or Left(Form1.txtAereo.Text, 3) = "735" Then
            Dim aicodes() As String = {"734", "735", "737"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 4) = "B736" Or Left(Form1.txtAereo.Text, 4) = "B737" Or Left(Form1.txtAereo.Text, 4) = "B738" Or Left(Form1.txtAereo.Text, 4) = "B739" Or Left(Form1.txtAereo.Text, 3) = "736" Or Left(Form1.txtAereo.Text, 3) = "738" Or Left(Form1.txtAereo.Text, 3) = "739" Or Left(Form1.txtAereo.Text, 3) = "73H" Or Left(Form1.txtAereo.Text, 3) = "73G" Or Left(Form1.txtAereo.Text, 3) = "73W" Then
            Dim aicodes() As String = {"736", "738", "739", "73G", "73H", "73W", "737"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "B74" Or Left(Form1.txtAereo.Text, 2) = "74" Then
            Dim aicodes() As String = {"741", "742", "743", "744", "747"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "B75" Or Left(Form1.txtAereo.Text, 2) = "75" Then
            Dim aicodes() As String = {"752", "753", "757"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "B76" Or Left(Form1.txtAereo.Text, 2) = "76" Then
            Dim aicodes() As String = {"762", "763", "764", "767"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "B77" Or Left(Form1.txtAereo.Text, 2) = "77" Then
            Dim aicodes() As String = {"772", "773", "777"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 2) = "RJ" Or Left(Form1.txtAereo.Text, 2) = "AR" Or Left(Form1.txtAereo.Text, 2) = "AX" Or Left(Form1.txtAereo.Text, 2) = "RX" Then
            Dim aicodes() As String = {"AR1", "AR8", "ARJ", "AX1", "AX8"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "AT4" Or Left(Form1.txtAereo.Text, 2) = "AT" Then
            Dim aicodes() As String = {"AT4", "AT5", "AT7", "ATR"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 2) = "BE" Then
            Dim aicodes() As String = {"BE1", "BEH"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "CRJ" Or Left(Form1.txtAereo.Text, 2) = "CR" Then
            Dim aicodes() As String = {"CR1", "CR2", "CR7", "CR9", "CRJ"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "DH8" Or Left(Form1.txtAereo.Text, 2) = "DH" Then
            Dim aicodes() As String = {"DH3", "DH4", "DH8"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 2) = "ER" Or Left(Form1.txtAereo.Text, 3) = "E13" Or Left(Form1.txtAereo.Text, 3) = "E14" Then
            Dim aicodes() As String = {"ER3", "ER4", "ERJ"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 2) = "E7" Or Left(Form1.txtAereo.Text, 2) = "E9" Or Left(Form1.txtAereo.Text, 3) = "E17" Or Left(Form1.txtAereo.Text, 3) = "E19" Then
            Dim aicodes() As String = {"E70", "E90"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"

        ElseIf Left(Form1.txtAereo.Text, 3) = "MD8" Or Left(Form1.txtAereo.Text, 2) = "M8" Then
            Dim aicodes() As String = {"M80", "M81", "M82", "M83", "M87", "M88"}
            Dim TopCont As Short = UBound(aicodes)
            Dim RCont As Short
            Dim codice_volo As String

            For RCont = 0 To TopCont Step 1
                codice_volo = leggi_codice_volo_i(aicodes(RCont), tipo)
                If codice_volo <> "LIBERO" Then
                    Return codice_volo
                End If
            Next
            Return "LIBERO"
        End If

        ' Aircraft text that matches no prefix, including texts starting with 310, is looked up
        ' once unchanged, and whatever leggi_codice_volo_i returns, LIBERO included, is passed
        ' through.
        Return leggi_codice_volo_i(Form1.txtAereo.Text, tipo)
    End Function

End Module
