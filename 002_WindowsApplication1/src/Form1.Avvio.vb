Imports NorteNorLIB

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        controlla_attivazione(Me)
        If Not Me.Enabled Then Exit Sub    ' chiave rifiutata: il programma si chiude
        inizializza()
    End Sub

    ' Avvio del programma dopo il controllo della chiave
    Sub inizializza()
        RELEASE = My.Application.Info.Version.ToString
        VERSIONE = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        DIST_APT = 3    ' miglia dall'aeroporto di partenza entro cui si puo' avviare il volo
        ECONOMIC = True
        Crypto = New Simple3Des("CRYPTO_KEY_PLACEHOLDER")
        i = New FSinterface
        status_linea = 2    ' linea ancora da verificare: il primo controllo di TimerLinea la segnala

        carica_NorteNor_ini()
        carica_gui()
        carica_dati_volo()
        If VoloInCorso Then avvia_timer_volo()    ' riprende il volo interrotto
        carica_flag_voci_hostess()
        TimerAutosave.Start()    ' il tick salva solo a volo in corso, simulatore collegato e opzione attiva
        LabelTouchAndGo.Visible = TouchAndGO
        test_status_FS(i)
        Me.Text = get_intestazione()
    End Sub

    ' Salva piano di volo e opzioni; dopo un volo chiuso il piano resta solo con "Mantieni dati piano".
    ' Senza chiedere quando il programma si chiude da solo (form disabilitato o chiusura_immediata)
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If chiusura_immediata Or Not Me.Enabled Then Exit Sub
        If MsgBox("Vuoi chiudere NorteNor?", vbYesNo) = vbNo Then
            e.Cancel = True
            Exit Sub
        End If
        If Not (StatusVolo = 7 And menuDati.CheckState = CheckState.Unchecked) Then salva_gui()
        salva_NorteNor_ini()
    End Sub

End Class
