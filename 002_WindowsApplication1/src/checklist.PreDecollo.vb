' Runs a spoken cockpit checklist from the gate up to the ground-speed callouts of the takeoff
' run. It chooses the next audio clip from the aircraft readings in Form1.i and from four values
' on Form1: StatusVolo, CHK_mainfase (the phase), CHK_fase (the item) and CHK_sottofase (a counter
' each item must exceed before it fires). Phases above 5 are passed to other routines. Phases 0 to
' 5 are handled here as a flat list of If blocks, checked top to bottom in one pass. Prompts go to
' wait_for_reply or wait_for_action, responses go to reply_ok, and the end of a phase raises
' CHK_mainfase and calls stop_any_timer.
Option Explicit On
Partial Module checklist
    ''' <summary>
    ''' Nothing here loops or waits for the pilot, so each call plays whatever the current counters
    ''' allow and returns. Progress through the checklist therefore depends on this routine being
    ''' called again after the counters have changed.
    ''' </summary>
    Public Sub gestisci_chk()
        Try
        ' label_chk runs before the phase dispatch on every call, so it also runs for the later
        ' phases that are handed to other routines.
        Call label_chk()
            ' Any text shorter than three characters, including an empty box, makes
            ' latArrivo/lonArrivo copy Form1.latA/lonA on each call. With three or more
            ' characters, for example four, this code leaves the existing values alone.
            If Form3.txtIcaoInt.Text.Length < 3 Then
                latArrivo = Form1.latA
                lonArrivo = Form1.lonA
            End If
            ' The phase number splits three ways: 9 and above go to gestisci_chk_finale, 6 to 8 go
            ' to gestisci_chk_dopo_il_decollo, and anything not above 5 falls through to the
            ' inline blocks below.
            If Form1.CHK_mainfase > 8 Then 'se siamo nella chk volo
                Call gestisci_chk_finale()
            ElseIf Form1.CHK_mainfase > 5 And Form1.CHK_mainfase <= 8 Then
                Call gestisci_chk_dopo_il_decollo()
            Else 'se siamo nella chk pre-decollo

                ' Phase 5 is a ground-speed ladder with thresholds of 45, 85, 105, 125 and 150 for
                ' CHK_fase 0 to 4, and each block bumps CHK_fase itself. Because the blocks run in
                ' sequence in one pass, a speed already past several thresholds plays several
                ' clips at once. For example, at getGS 130 with fase 0, the fase 0, 1, 2 and 3
                ' blocks all fire, and fase stays at 4 until speed passes 150.
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 5 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 And Form1.i.getGS > 45 Then

                    playsound("julie_50knots")
                    Form1.CHK_fase += 1
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 5 And Form1.CHK_fase = 1 And Form1.CHK_sottofase = 0 And Form1.i.getGS > 85 Then

                    playsound("julie_100knots")
                    Form1.CHK_fase += 1
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 5 And Form1.CHK_fase = 2 And Form1.CHK_sottofase = 0 And Form1.i.getGS > 105 Then

                    playsound("julie_120knots")
                    Form1.CHK_fase += 1
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 5 And Form1.CHK_fase = 3 And Form1.CHK_sottofase = 0 And Form1.i.getGS > 125 Then

                    playsound("julie_140knots")
                    Form1.CHK_fase += 1
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 5 And Form1.CHK_fase = 4 And Form1.CHK_sottofase = 0 And Form1.i.getGS > 150 Then

                    playsound("julie_150knots")
                    Form1.CHK_fase += 1
                End If

                ' StatusVolo 3 moves any phase from 0 to 5 to phase 6, so the next call is routed
                ' by the dispatch above. The remaining blocks in this pass test StatusVolo 0, 1 or
                ' 2, so none of them fire after this.
                If Form1.StatusVolo = 3 Then ' se siamo in volo
                    Form1.CHK_mainfase = 6
                    Call stop_any_timer()
                End If


                ' Phase 4 opens only with the parking brake set and both counters at zero. Its
                ' response items also wait on readings such as Transponder = 1 or LandingLight =
                ' 1, so an item whose reading never matches stays pending.
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 And Form1.i.isParkingBrake Then

                    playsound("tom_BeforeTakeoffChecklist")
                    reply_ok()
                End If
                ' Unlike the speed ladder, these blocks do not change CHK_fase here, so the next
                ' item fires only after that counter has been moved outside this routine. Each
                ' item also needs CHK_sottofase above its own threshold, which is more than 5 for
                ' this one.
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 5 Then

                    playsound("julie__transitionaltitude")
                    ' repeat_sound is set before the wait call. For wait_for_action items it often
                    ' names a different clip from the one just played, for example
                    ' julie_TransponderMode followed by julie_TransponderMode3.
                    repeat_sound = "julie__transitionaltitude"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_set")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_TransponderMode")
                    repeat_sound = "julie_TransponderMode3"
                    wait_for_action()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 1 And Form1.Transponder = 1 Then

                    playsound("tom_checktara")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 4 Then

                    playsound("julie_ExteriorLights")
                    repeat_sound = "julie_ExteriorLights2"
                    wait_for_action()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 6 And Form1.CHK_sottofase > 0 And Form1.LandingLight = 1 Then

                    playsound("tom_seton")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 7 And Form1.CHK_sottofase > 1 Then

                    playsound("julie__yawdamper")
                    repeat_sound = "julie__yawdamper"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 8 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_seton")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 9 And Form1.CHK_sottofase > 1 Then

                    playsound("julie__chronometer")
                    repeat_sound = "julie__chronometer"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 10 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_started")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 11 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_complete4")
                    reply_ok()
                End If
                ' Phase 4 ends at fase 12 once CHK_sottofase is above 3. The phase 5 blocks sit
                ' earlier in the list, so the speed ladder is first checked on the next call.
                ' CHK_fase and CHK_sottofase are not reset here, yet the ladder's first step
                ' requires both to be 0.
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And Form1.CHK_fase = 12 And Form1.CHK_sottofase > 3 Then

                    Form1.CHK_mainfase = 5
                    Call stop_any_timer()
                End If

                ' This one-shot warning fires on any phase 4 pass with ground speed above 30 while
                ' avviso_taxi_speed is 0, whatever the current item is. Setting the flag to 1
                ' keeps it silent afterwards as long as the flag stays 1.
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 4 And avviso_taxi_speed = 0 And Form1.i.getGS > 30 Then

                    playsound("julie__taxyspeed")
                    avviso_taxi_speed = 1
                End If
                'TAXICHECK---------------------------------------------------------------------------
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 3 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 And Form1.i.getGS > 4 Then

                    ' This is reached only when phase 3 starts with both counters at zero and
                    ' ground speed above 4, so the taxi checklist waits until the aircraft is
                    ' moving.
                    playsound("tom_TaxiChecklist")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 3 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_BrakeTest")
                    repeat_sound = "julie_BrakeTest2"
                    wait_for_action()
                End If
                ' The brake-test answer plays only while getBrake returns exactly "ON"; any other
                ' string keeps this item pending.
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 3 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 0 And Form1.i.getBrake = "ON" Then

                    playsound("tom_Braketestok")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 3 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_AutoBrake")
                    repeat_sound = "julie_AutoBrake"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 3 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_set")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 3 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_complete3c")
                    reply_ok()
                End If
                If Form1.StatusVolo = 2 And Form1.CHK_mainfase = 3 And Form1.CHK_fase = 6 And Form1.CHK_sottofase > 3 Then

                    ' Phase 3 hands over to phase 4 after fase 6. The phase 4 blocks are listed
                    ' above, so they are first evaluated on the next call.
                    Form1.CHK_mainfase = 4
                    Call stop_any_timer()
                End If

                ' Phase 2 accepts StatusVolo 1 or 2. It opens only when the parking brake is set
                ' and getFlaps reports "ON", and the same two readings gate its fase 2 and fase 4
                ' answers.
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 And Form1.i.isParkingBrake And Form1.i.getFlaps = "ON" Then

                    playsound("tom_AfterStartChecklist")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_ParkingBrake")
                    repeat_sound = "julie_ParkingBrake"
                    wait_for_action()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 1 And Form1.i.isParkingBrake Then

                    playsound("tom_ison")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_flaps")
                    repeat_sound = "julie_flaps"
                    wait_for_action()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 1 And Form1.i.getFlaps = "ON" Then

                    playsound("tom_setposition")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_enginegenerator")
                    repeat_sound = "julie_enginegenerator"
                    wait_for_reply()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 6 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_seton")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 7 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_apubleed")
                    repeat_sound = "julie_apubleed"
                    wait_for_reply()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 8 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_setoff")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 9 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_GroundSpoilers")
                    repeat_sound = "julie_GroundSpoilers2"
                    wait_for_action()
                End If
                ' Fase 10 has two outcomes, chosen by getSpoiler: "ARM" plays the armed answer and
                ' "OFF" plays the disarmed one. Any other value leaves the item waiting, and both
                ' outcomes require CHK_sottofase above 5.
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 10 And Form1.CHK_sottofase > 5 And Form1.i.getSpoiler = "ARM" Then

                    playsound("tom_checkarmed")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 10 And Form1.CHK_sottofase > 5 And Form1.i.getSpoiler = "OFF" Then

                    playsound("tom_checkdisarmed")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 11 And Form1.CHK_sottofase > 2 Then

                    playsound("julie_RudderTrim")
                    repeat_sound = "julie_RudderTrim"
                    wait_for_reply()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 12 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_setto0")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 13 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_PitchTrim")
                    repeat_sound = "julie_PitchTrim"
                    wait_for_reply()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 14 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_set")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 15 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_taxilights")
                    repeat_sound = "julie_taxilights"
                    wait_for_reply()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 16 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_seton")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 17 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_complete3b")
                    reply_ok()
                End If
                If (Form1.StatusVolo = 1 Or Form1.StatusVolo = 2) And Form1.CHK_mainfase = 2 And Form1.CHK_fase = 18 And Form1.CHK_sottofase > 3 Then

                    ' Phase 2 ends at fase 18 once CHK_sottofase is above 3. Phase 3 is listed
                    ' above, so it starts on the next call.
                    Form1.CHK_mainfase = 3
                    Call stop_any_timer()
                End If

                '-----------pre start------------------------------------------------------------------
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 Then

                    ' Phase 1 requires StatusVolo to be exactly 1. It begins as soon as both
                    ' counters are zero, with no aircraft reading checked.
                    playsound("tom_beforestart")
                    reply_ok()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 2 Then

                    playsound("julie_Windowsanddoors")
                    repeat_sound = "julie_Windowsanddoors2"
                    wait_for_action()
                End If
                ' The doors answer waits for getDoors to be "CLOSE" and for CHK_sottofase to be
                ' above 2.
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 2 And Form1.i.getDoors = "CLOSE" Then

                    playsound("tom_closeandlock")
                    reply_ok()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_apubleed")
                    repeat_sound = "julie_apubleed"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_seton")
                    reply_ok()
                End If

                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_ExternalPower")
                    repeat_sound = "julie_ExternalPower"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 6 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_Disconnectedandoff")
                    reply_ok()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 7 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_CabinSigns")
                    repeat_sound = "julie_CabinSigns"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 8 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_seton")
                    reply_ok()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 9 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_QNH")
                    repeat_sound = "julie_QNH"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 10 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_set")
                    reply_ok()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 11 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_BeaconLights")
                    repeat_sound = "julie_BeaconLights2"
                    wait_for_action()
                End If
                ' The beacon answer needs getBeacon "ON" and CHK_sottofase above 3, which is a
                ' longer gap than most answers use.
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 12 And Form1.CHK_sottofase > 3 And Form1.i.getBeacon = "ON" Then

                    playsound("tom_seton")
                    reply_ok()
                End If
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 13 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_complete2")
                    reply_ok()
                End If
                ' Phase 1 closes only after CHK_sottofase is above 6, the largest gap in this
                ' phase, and then switches to phase 2.
                If Form1.StatusVolo = 1 And Form1.CHK_mainfase = 1 And Form1.CHK_fase = 14 And Form1.CHK_sottofase > 6 Then

                    Form1.CHK_mainfase = 2
                    Call stop_any_timer()
                End If

                '-----AVVIO CHK------------------------------------------------------------------------
                If Form1.StatusVolo = 0 And Form1.CHK_mainfase = 0 And Form1.CHK_fase = 0 And Form1.CHK_sottofase = 0 Then
                    ' The whole checklist can start only from StatusVolo 0 with all three counters
                    ' at zero, doors "CLOSE", battery "OFF" and the parking brake set. If any of
                    ' these is missing, the checkbox on Form3 is cleared and a message explains
                    ' the required starting state.
                    If Form1.i.getDoors = "CLOSE" And Form1.i.getBattery = "OFF" And Form1.i.isParkingBrake Then
                        playsound("tom_cockpitperaration")
                        ' Starting enables TimerCHK and sets fase to 1 without touching
                        ' CHK_sottofase, and the next block needs that counter above 5.
                        Form1.TimerCHK.Enabled = True
                        Form1.CHK_fase = 1
                    Else
                        Form3.CHK_checkbox.Checked = False
                        MsgBox("Devi essere al gate con porte chiuse, batteria spenta e freni di parcheggio inseriti per avviare la checklist")

                    End If

                End If
                ' From here to the end of phase 0, the blocks test StatusVolo and CHK_fase but not
                ' CHK_mainfase. They therefore react to the fase value in any phase from 0 to 5,
                ' as long as StatusVolo is 0.
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 5 And Form1.i.getBattery = "OFF" Then

                    playsound("julie_battery")
                    repeat_sound = "julie_battery2"
                    wait_for_action()
                End If
                ' If the battery is already on at fase 1, the prompt is skipped. This block moves
                ' to fase 2 directly and resets CHK_sottofase to 0.
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 1 And Form1.CHK_sottofase > 5 And Form1.i.getBattery = "ON" Then

                    playsound("julie_battery3")
                    Form1.CHK_fase = 2
                    ' Resetting CHK_sottofase to 0 means the fase 2 block, which needs it above 1,
                    ' cannot also fire in this same pass.
                    Form1.CHK_sottofase = 0
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 2 And Form1.CHK_sottofase > 1 And Form1.i.getBattery = "ON" Then

                    ' TimerCHKrepeat is switched off before moving on to fase 3.
                    Form1.TimerCHKrepeat.Enabled = False
                    playsound("tom_ison")
                    Form1.CHK_fase = 3
                    Form1.CHK_sottofase = 0
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 3 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_FuelPumps")
                    repeat_sound = "julie_FuelPumps"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 4 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_fuelpumpson")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 5 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_ElectricalPower")
                    repeat_sound = "julie_ElectricalPower"
                    ' For this item only, the TimerCHKrepeat interval is raised to 40000 ms. The
                    ' fase 6 answer sets it back to 15000.
                    Form1.TimerCHKrepeat.Interval = 40000
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 6 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_APUison")
                    Form1.TimerCHKrepeat.Interval = 15000
                    reply_ok()
                    ' This assignment runs after reply_ok, so fase becomes 8 whatever reply_ok
                    ' left in it. Fase 7 has no block in this routine, so it is skipped.
                    Form1.CHK_fase = 8
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 8 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_RecirculationFans")
                    repeat_sound = "julie_RecirculationFans"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 9 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_auto")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 10 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_Airconditioningpanel")
                    repeat_sound = "julie_Airconditioningpanel"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 11 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_set")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 12 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_doors")
                    repeat_sound = "julie_doors2"
                    wait_for_action()
                End If
                ' Fase 13 has no CHK_sottofase gate. Its answer plays as soon as getDoors reports
                ' "OPEN".
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 13 And Form1.i.getDoors = "OPEN" Then

                    playsound("tom_doors")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 14 And Form1.CHK_sottofase > 2 And Form1.i.getDoors = "OPEN" Then

                    playsound("people")
                    Form1.CHK_fase += 1
                    ' Advancing fase and resetting CHK_sottofase here means the fase 15 prompt
                    ' waits until that counter is above 5 again.
                    Form1.CHK_sottofase = 0
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 15 And Form1.CHK_sottofase > 5 Then

                    playsound("julie_LandingGearLever")
                    repeat_sound = "julie_LandingGearLever"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 16 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_checkisdown")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 17 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_thrustlevers")
                    repeat_sound = "julie_thrustlevers"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 18 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_checkidle")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 19 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_LogoLights")
                    repeat_sound = "julie_LogoLights"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 20 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_ison")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 21 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_TransponderMode")
                    repeat_sound = "julie_TransponderMode2"
                    wait_for_action()
                End If
                ' The transponder answer needs Form1.Transponder to be 0, which is the opposite
                ' reading from the phase 4 transponder item, and CHK_sottofase above 3.
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 22 And Form1.CHK_sottofase > 3 And Form1.Transponder = 0 Then

                    playsound("tom_checkstandby")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 23 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_AntiSkid")
                    repeat_sound = "julie_AntiSkid"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 24 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_ison")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 25 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_FlightDirector")
                    repeat_sound = "julie_FlightDirector"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 26 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_ison")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 27 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_EmergencyLights")
                    repeat_sound = "julie_EmergencyLights"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 28 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_armed")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 29 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_NoSmokingSigns")
                    repeat_sound = "julie_NoSmokingSigns"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 30 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_ison")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 31 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_ProbeandWindowsHeat")
                    repeat_sound = "julie_ProbeandWindowsHeat"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 32 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_ison")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 33 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_ADIRS")
                    repeat_sound = "julie_ADIRS"
                    wait_for_reply()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 34 And Form1.CHK_sottofase > 0 Then

                    playsound("tom_settonav")
                    reply_ok()
                End If
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 35 And Form1.CHK_sottofase > 1 Then

                    playsound("julie_complete1")
                    reply_ok()
                End If
                ' Phase 0 ends at fase 36 once CHK_sottofase is above 3 and switches to phase 1.
                ' CHK_fase and CHK_sottofase are left unchanged here, while phase 1 opens only
                ' with both at 0.
                If Form1.StatusVolo = 0 And Form1.CHK_fase = 36 And Form1.CHK_sottofase > 3 Then

                    Form1.CHK_mainfase = 1
                    Call stop_any_timer()
                End If
            End If
        Catch ex As Exception
            ' Any exception stops the rest of this pass and is logged with its full text. Counter
            ' changes already made earlier in the pass are kept.
            log_errori_fs("ERRORE in gestisci_chk", ex.ToString)
        End Try


    End Sub
End Module
