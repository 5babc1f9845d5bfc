Option Explicit On
Partial Module checklist
    ''' <summary>
    ''' Checklist in volo, CHK_mainfase 6 (After Takeoff), 7 (Climbing) e 8 (Cruise), nello schema di
    ''' gestisci_chk: ogni voce e' una domanda (wait_for_reply / wait_for_action) e una risposta
    ''' (reply_ok), l'ultima voce passa alla checklist successiva.
    ''' </summary>
    Public Sub gestisci_chk_dopo_il_decollo()
        ' Any exception thrown in the checks below is logged to the simulator error log and ends
        ' this call only; fields changed before it stay changed, and the next call carries on from
        ' the current CHK_mainfase, CHK_fase and CHK_sottofase.
        Try
            '-----CRUISE: inizio discesa-----------------------------------------------------------
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 8 And Form1.i.getVs < -500 Then
                ' Phases are tested from the latest back to the earliest, so a CHK_mainfase raised
                ' further down is first evaluated on the next call, and CHK_mainfase changes at
                ' most once per call; here Cruise hands mainfase 9 to gestisci_chk_finale once
                ' vertical speed drops below -500, e.g. -600 triggers and -400 does not.
                Form1.CHK_mainfase = 9
                ' Every change of CHK_mainfase in these two methods is followed by stop_any_timer
                ' before the next checklist begins.
                Call stop_any_timer()
            End If
            '-----CLIMBING: altitudine di transizione, poi crociera----------------------------------
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 7 And Form1.CHK_fase = 0 And Form1.i.getAlt > Form3.CHK_Tansizione.Value Then

                ' StatusVolo 3 is the "in volo" entry of aggiorna_labelFaseVolo; Climbing has no
                ' opening callout and starts straight with this question once altitude exceeds the
                ' Form3 transition value, e.g. above 6000 when the control holds 6000.
                playsound("julie__transitionaltitude")
                ' In these checklists repeat_sound is set only for question items, never for
                ' answers or completion callouts, so it holds the latest question asked.
                repeat_sound = "julie__transitionaltitude"
                wait_for_reply()
            End If
            ' A reply item needs only CHK_sottofase > 0 and no aircraft state, whereas the action
            ' items below wait for CHK_sottofase > 1 plus a simulator reading.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 7 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 0 Then

                playsound("tom_set")
                reply_ok()
            End If
            ' Climbing ends after the answer once vertical speed is within 300 either way, e.g.
            ' -250 or +250 passes and 350 does not; Cruise (8) has no items of its own, only the
            ' descent check at the top.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 7 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 1 And Math.Abs(Form1.i.getVs) < 300 Then

                Form1.CHK_mainfase = 8
                Call stop_any_timer()
            End If
            '-----AFTER TAKEOFF-------------------------------------------------------------------
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 6 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 And Form1.i.getRadarAlt > 1000 Then

                ' After Takeoff opens on radar altitude above 1000, e.g. 1001 triggers and 1000
                ' does not; CHK_sottofase = 0 limits it to the untouched start of the phase.
                playsound("tom_AfterTakeoffChecklist")
                reply_ok()
            End If
            ' Action items come in pairs: the question on one CHK_fase, then on the next the
            ' answer, which waits until the simulator reports the required state, so the checklist
            ' holds on that fase until the pilot moves gear or flaps.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 6 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 1 Then

                playsound("julie_gear")
                repeat_sound = "julie_gear"
                wait_for_action()
            End If
            ' La risposta aspetta il carrello retratto.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 6 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 1 And Form1.i.getGear = "OFF" Then

                playsound("tom_up")
                reply_ok()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 6 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                playsound("julie_flaps")
                repeat_sound = "julie_flaps"
                wait_for_action()
            End If
            ' getFlaps is compared as the string "OFF", like getGear; any other value keeps the
            ' answer pending.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 6 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 1 And Form1.i.getFlaps = "OFF" Then

                playsound("tom_up")
                reply_ok()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 6 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 1 Then

                ' The completion callout is an ordinary reply_ok step; the phase closes on the
                ' following fase.
                playsound("julie_complete6")
                reply_ok()
            End If
            ' Closing waits for CHK_sottofase > 3, above the thresholds of the items; mainfase 7
            ' is first tested on the next call because the Climbing blocks sit above this one.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 6 And Form1.CHK_fase = 6 And Form1.CHK_sottofase > 3 Then

                Form1.CHK_mainfase = 7
                Call stop_any_timer()
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in gestisci_chk_dopo_il_decollo", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Checklist finali, CHK_mainfase 9 (Descent), 10 (Landing), 11 (After Landing) e 12 (Parking),
    ''' verso latArrivo / lonArrivo (la destinazione, o l'aeroporto intermedio). Gli avvisi di
    ''' quota radar, luci, QNH e velocita' di rullaggio suonano una volta sola per volo.
    ''' </summary>
    Public Sub gestisci_chk_finale()
        ' Same layout as gestisci_chk_dopo_il_decollo, with Parking tested first and Descent last;
        ' StatusVolo 5 and 6 are "atterrato" and "al gate di destinazione" in
        ' aggiorna_labelFaseVolo.
        Try
            '-----PARKING--------------------------------------------------------------------------
            If Form1.StatusVolo = 6 And Form1.CHK_mainfase = 12 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 Then

                playsound("tom_ParkingChecklist")
                reply_ok()
            End If
            If Form1.StatusVolo = 6 And Form1.CHK_mainfase = 12 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 1 Then

                playsound("julie_ParkingBrake")
                repeat_sound = "julie_ParkingBrake"
                wait_for_action()
            End If
            ' isParkingBrake is read as a Boolean, unlike the "ON"/"OFF" strings used for gear,
            ' flaps and beacon.
            If Form1.StatusVolo = 6 And Form1.CHK_mainfase = 12 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 1 And Form1.i.isParkingBrake Then

                playsound("tom_ison")
                reply_ok()
            End If
            If Form1.StatusVolo = 6 And Form1.CHK_mainfase = 12 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                playsound("julie_beacon")
                repeat_sound = "julie_beacon"
                wait_for_action()
            End If
            If Form1.StatusVolo = 6 And Form1.CHK_mainfase = 12 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 1 And Form1.i.getBeacon = "OFF" Then

                playsound("tom_setoff")
                reply_ok()
            End If
            If Form1.StatusVolo = 6 And Form1.CHK_mainfase = 12 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 1 Then

                playsound("julie_complete12")
                reply_ok()
            End If
            ' Fine delle checklist: gli avvisi tornano disponibili per il prossimo volo.
            If Form1.StatusVolo = 6 And Form1.CHK_mainfase = 12 And Form1.CHK_fase = 6 And Form1.CHK_sottofase > 3 Then

                ' Completing Parking leaves CHK_mainfase at 12 and clears all twelve radar callout
                ' flags, both landing flags and the four warning counters; nowhere else in these
                ' two methods are they reset.
                Call stop_any_timer()
                d1000b = False : d750b = False : d500b = False : d400b = False : d300b = False : d250b = False
                d200b = False : d150b = False : d100b = False : d50b = False : d30b = False : d20b = False
                landAvviso = False : landingAvviso = False
                avviso_luci = 0 : avviso_baro = 0 : avviso_taxi_speed = 0 : avviso_taxi_speed2 = 0
            End If
            '-----AFTER LANDING--------------------------------------------------------------------
            If Form1.StatusVolo = 5 And Form1.CHK_mainfase = 11 And avviso_taxi_speed2 = 0 And Form1.i.getGS > 30 And Form1.CHK_fase > 0 Then

                ' The taxi speed warning needs CHK_fase > 0 and ground speed above 30, once per
                ' flight via avviso_taxi_speed2; e.g. 35 at fase 2 plays it, 35 at fase 0 does
                ' not.
                playsound("julie__taxyspeed")
                avviso_taxi_speed2 = 1
            End If
            ' The checklist opens below 40, so speeds between 30 and 40 can open it on one call
            ' and trigger the taxi warning on a later one.
            If Form1.StatusVolo = 5 And Form1.CHK_mainfase = 11 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 And Form1.i.getGS < 40 Then

                playsound("tom_AfterLandingChecklist")
                reply_ok()
            End If
            If Form1.StatusVolo = 5 And Form1.CHK_mainfase = 11 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 1 Then

                playsound("julie_flaps")
                repeat_sound = "julie_flaps"
                wait_for_action()
            End If
            If Form1.StatusVolo = 5 And Form1.CHK_mainfase = 11 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 1 And Form1.i.getFlaps = "OFF" Then

                playsound("tom_up")
                reply_ok()
            End If
            If Form1.StatusVolo = 5 And Form1.CHK_mainfase = 11 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                playsound("julie_complete11")
                reply_ok()
            End If
            ' The Parking items all require StatusVolo 6, so after this switch none of them runs
            ' while the aircraft is still in status 5.
            If Form1.CHK_mainfase = 11 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 3 Then

                Form1.CHK_mainfase = 12
                Call stop_any_timer()
            End If
            '-----LANDING: chiamate della quota radar e passaggio all'after landing-----------------
            If Form1.CHK_mainfase = 10 And Form1.StatusVolo = 3 Then
                ' Radar altitude is read once so all twelve thresholds compare against the same
                ' value; the callouts run whatever CHK_fase the landing checklist is on.
                Dim ra As Double = Form1.i.getRadarAlt
                ' Thresholds are tested high to low and each plays once per flight, so a drop past
                ' several in one call plays them in order: from 1200 to 450 gives 1000, 750 and
                ' 500, leaving 400 for later.
                If ra < 1000 And Not d1000b Then playsound("julie_1000") : d1000b = True
                If ra < 750 And Not d750b Then playsound("julie_750") : d750b = True
                If ra < 500 And Not d500b Then playsound("julie_500") : d500b = True
                If ra < 400 And Not d400b Then playsound("julie_400") : d400b = True
                If ra < 300 And Not d300b Then playsound("julie_300") : d300b = True
                If ra < 250 And Not d250b Then playsound("julie_250") : d250b = True
                If ra < 200 And Not d200b Then playsound("julie_200") : d200b = True
                If ra < 150 And Not d150b Then playsound("julie_150") : d150b = True
                If ra < 100 And Not d100b Then playsound("julie_100") : d100b = True
                If ra < 50 And Not d50b Then playsound("julie_50") : d50b = True
                If ra < 30 And Not d30b Then playsound("julie_30") : d30b = True
                If ra < 20 And Not d20b Then playsound("julie_20") : d20b = True
            End If
            ' Reaching StatusVolo 5 during mainfase 10 moves to After Landing whatever CHK_fase
            ' the landing checklist had reached.
            If Form1.StatusVolo = 5 And Form1.CHK_mainfase = 10 And Not landingAvviso Then

                playsound("julie_landing")
                landingAvviso = True
                Form1.CHK_mainfase = 11
                Call stop_any_timer()
            End If
            ' La checklist di atterraggio parte a 15 nm dall'arrivo.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 10 And Form1.CHK_fase = 0 And Not landAvviso And Dist(Form1.i.getLat, Form1.i.getLon, latArrivo, lonArrivo) < 15 Then

                ' landAvviso lets the landing checklist open only once per flight; Dist measures
                ' from the current position to latArrivo / lonArrivo.
                playsound("tom_LandingChecklist")
                landAvviso = True
                reply_ok()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 10 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 1 Then

                playsound("julie_gear")
                repeat_sound = "julie_gear"
                wait_for_action()
            End If
            ' Landing expects the opposite states of After Takeoff: gear and flaps must read "ON".
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 10 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 1 And Form1.i.getGear = "ON" Then

                playsound("tom_down")
                reply_ok()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 10 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                playsound("julie_flaps")
                repeat_sound = "julie_flaps"
                wait_for_action()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 10 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 1 And Form1.i.getFlaps = "ON" Then

                playsound("tom_setposition")
                reply_ok()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 10 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 1 Then

                playsound("julie_complete10")
                reply_ok()
            End If
            '-----DESCENT: QNH alla transizione, luci sotto i 10000 piedi---------------------------
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 9 And avviso_baro = 0 And Form1.i.getAlt < Form3.CHK_Tansizione.Value Then

                ' The QNH and lights warnings run alongside the Descent checklist, each once per
                ' flight through its own counter.
                playsound("julie_QNH")
                avviso_baro = 1
            End If
            ' At 9000 with LandingLight not 0 nothing plays and avviso_luci stays 0, so the
            ' warning can still fire if the light is switched off later in the descent.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 9 And avviso_luci = 0 And Form1.i.getAlt < 10000 And Form1.LandingLight = 0 Then

                playsound("julie_ExteriorLights")
                avviso_luci = 1
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 9 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 Then

                playsound("tom_DescentChecklist")
                reply_ok()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 9 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 1 Then

                playsound("julie_approachbriefing")
                repeat_sound = "julie_approachbriefing"
                wait_for_reply()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 9 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 0 Then

                playsound("tom_complete")
                reply_ok()
            End If
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 9 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                playsound("julie_complete9")
                reply_ok()
            End If
            ' Closing Descent hands over to Landing, whose blocks sit above and are first tested
            ' on the next call.
            If Form1.StatusVolo = 3 And Form1.CHK_mainfase = 9 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 3 Then

                Form1.CHK_mainfase = 10
                Call stop_any_timer()
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in gestisci_chk_finale", ex.ToString)
        End Try
    End Sub
End Module
