Partial Module checklist
    Private Sub reply_ok() 'sta arrivando dal TimerCHK che ha gia finito la fase attuale e si e' automaticamente messo in pausa.
        Try
            Form1.TimerCHKrepeat.Enabled = False
            Form1.TimerCHKtasto.Enabled = False
            ' Stop the repeat and key-check timers first, or they would keep prompting for the
            ' item just answered.
            Form1.CHK_fase += 1 'passiamo alla fase successiva durante il check dell'item precedente, eventualmente
            Form1.CHK_sottofase = 0
            Form1.TimerCHK.Enabled = True 'porta in esecuzione il codice del nuovo item
        Catch ex As Exception
            Call log_errori_fs("ERRORE in CHKLIST reply_ok", ex.ToString)
        End Try
    End Sub
    Private Sub wait_for_reply() 'siamo all'interno di TimerCHK che ha gia fatto le cose e richiesto di dire 'si' puntando il dito  'Eseguito' / 'Done'
        Try
            Form1.TimerCHKtasto.Enabled = True 'Responder automatico puo rispondere applasciate del carrello, inizia atimerCHKtasto che  ogni tanto 'verifica
            Form1.TimerCHKrepeat.Enabled = True 'questo timer pensa ad inviare ancora  eventuali ' non sento ' 'ripetere' / 'repeat'   all'infinito
            ' wait_for_reply and reply_ok each add one to CHK_fase, so an item answered by reply
            ' takes two phase steps; label_chk depends on this pairing when it halves the phase.
            Form1.CHK_fase += 1 'passiamo alla fase successiva durante dire OK via radio
            Form1.TimerCHK.Enabled = False 'resta in pausa!!! perche deve aspettare " si '/  'done' dall'attuale item completato della checklist
            Form1.CHK_sottofase = 0 'mettiamo a zero, serve a vedere quanto tempo e' passato 
        Catch ex As Exception
            Call log_errori_fs("ERRORE in CHKLIST wait_for_reply", ex.ToString)
        End Try
    End Sub
    Private Sub wait_for_action() 'arriva da addtochklsit (appena accodato un elemento) o da reply_ok(ha appena manffato la risposta attesa
        Try
            Form1.TimerCHKtasto.Enabled = False 'non serve, la prima azione e quella di indicare con il mouse
            Form1.TimerCHKrepeat.Enabled = True 'nel caso manchi la parola chiave, timerCHKREPEAT ricomincia a mandare messaggi  x farsi capire
            Form1.CHK_fase += 1
            Form1.CHK_sottofase = 0 'mettiamo a zero, serve a vedere quanto tempo e' passato 
            ' Unlike wait_for_reply, TimerCHK stays on here, so the item code keeps running while
            ' the action is awaited.
            Form1.TimerCHK.Enabled = True 'deve andare in esecuzione for action
        Catch ex As Exception
            Call log_errori_fs("ERRORE in CHKLIST wait_for_action", ex.ToString)
        End Try
    End Sub
    Public Sub stop_any_timer()
        Try
            Form1.TimerCHKrepeat.Enabled = False
            Form1.TimerCHKtasto.Enabled = False
            Form1.TimerCHK.Enabled = False 'normal checklist
            ' Reset so the next start of TimerCHK begins at the first item.
            Form1.CHK_fase = 0
            Form1.CHK_sottofase = 0
        Catch ex As Exception
            Call log_errori_fs("ERRORE in CHKLIST stop_any_timer", ex.ToString)
        End Try
    End Sub

#Region "blocco delle singole checklist"
    Public Sub label_chk()
        Try
            Dim i As Integer = 0
            ' VB "/" yields a Double that is rounded to even when stored in an Integer, so fase 3
            ' (1.5) shows 2, fase 5 (2.5) also shows 2, and fase 1 shows 0.
            i = Form1.CHK_fase / 2 'essendo 2(domanda, risposta) e fase si autoincrementa (domanda, risposta)
            ' A mainfase outside 0 to 12 leaves the previous label text in place.
            If Form1.CHK_mainfase = 0 Then
                Form3.txtCHK.Text = "Cockpit Preparation Checklist " & i
            ElseIf Form1.CHK_mainfase = 1 Then
                Form3.txtCHK.Text = "Before Start Checklist " & i
            ElseIf Form1.CHK_mainfase = 2 Then
                Form3.txtCHK.Text = "After Start Checklist " & i
            ElseIf Form1.CHK_mainfase = 3 Then
                Form3.txtCHK.Text = "Taxi Checklist " & i
            ElseIf Form1.CHK_mainfase = 4 Then
                Form3.txtCHK.Text = "Before Takeoff Checklist " & i
            ElseIf Form1.CHK_mainfase = 5 Then
                Form3.txtCHK.Text = "Takeoff Fase " & i
            ElseIf Form1.CHK_mainfase = 6 Then
                Form3.txtCHK.Text = "After Takeoff Checklist " & i
            ElseIf Form1.CHK_mainfase = 7 Then
                Form3.txtCHK.Text = "Climbing Fase "
            ElseIf Form1.CHK_mainfase = 8 Then
                Form3.txtCHK.Text = "Cruise Fase "
            ElseIf Form1.CHK_mainfase = 9 Then
                Form3.txtCHK.Text = "Descent Checklist " & i
            ElseIf Form1.CHK_mainfase = 10 Then
                Form3.txtCHK.Text = "Landing Checklist " & i
            ElseIf Form1.CHK_mainfase = 11 Then
                Form3.txtCHK.Text = "After Landing Checklist " & i
            ElseIf Form1.CHK_mainfase = 12 Then
                Form3.txtCHK.Text = "Parking Checklist " & i
            End If
        Catch ex As Exception
            Call log_errori_fs("ERRORE in CHKLIST label_chk", ex.ToString)
        End Try
    End Sub
#End Region

    Public Sub playsound(ByVal s) 'formatta il nome del file e chiama la funzione che lo suona
        Try
            ' The path is relative, so it is resolved against the process working directory.
            s = "sound/" & s & ".wav"
            ' A missing file is skipped silently, with nothing logged.
            If System.IO.File.Exists(s.ToString) = True Then
                ' WaitToComplete blocks the calling thread until the clip ends, including timer
                ' ticks on the UI thread.
                My.Computer.Audio.Play(s, AudioPlayMode.WaitToComplete)
            End If
        Catch ex As Exception
            Call log_errori_fs("ERRORE in CHKLIST PLAYSOUND", ex.ToString)
        End Try
    End Sub

End Module
