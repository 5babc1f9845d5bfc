Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' *** MENU E RICERCHE DEL PIANO DI VOLO ***

    Private Sub AzzeraLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AzzeraLogToolStripMenuItem.Click
        AzzeraLog()
    End Sub

    Private Sub ApriLogErroriSystemaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriLogErroriSystemaToolStripMenuItem.Click
        ' GetFullPath resolves the log name against the current working directory, and the shell
        ' opens it with the program registered for .txt files; the ErroriFS.txt item below works
        ' the same way.
        CreateObject("shell.application").open(IO.Path.GetFullPath("ErroriSistema.txt"))
    End Sub

    Private Sub ApriLogErroriFSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriLogErroriFSToolStripMenuItem.Click
        CreateObject("shell.application").open(IO.Path.GetFullPath("ErroriFS.txt"))
    End Sub

    ' data UTC reale, ora del simulatore
    Private Sub ImpostaDataCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostaDataCorrenteToolStripMenuItem.Click
        Try
            ' This keeps the simulator's hour and minute but takes today's real UTC date, so with
            ' the simulator at 14:30 the result is today at 14:30 UTC.
            i.SetDateFS(Date.UtcNow.Date.AddHours(i.getHourFsUTC).AddMinutes(i.getMinuteFsUTC))
        Catch ex As Exception
            log_errori_fs("ERRORE in Imposta data corrente", ex.ToString)
        End Try
    End Sub

    ' data del simulatore, ora UTC reale
    Private Sub ImpostaOrarioCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostaOrarioCorrenteToolStripMenuItem.Click
        Try
            ' This does the opposite of the item above, taking the simulator's year, month and day
            ' with the real UTC hour and minute and seconds set to 0.
            i.SetDateFS(New Date(i.getYearFsUTC, i.getMonthFsUTC, i.getDayFsUTC, Date.UtcNow.Hour, Date.UtcNow.Minute, 0))
        Catch ex As Exception
            log_errori_fs("ERRORE in Imposta orario corrente", ex.ToString)
        End Try
    End Sub

    Private Sub ImpostaDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostaDataToolStripMenuItem.Click
        Try
            i.SetDateNow()
        Catch ex As Exception
            log_errori_fs("ERRORE in Imposta data e ora corrente", ex.ToString)
        End Try
    End Sub

    ' Il codice ICAO aggiorna nome e coordinate dell'aeroporto dall'interfaccia (solo collegati);
    ' la risposta e' nome#lat#lon
    Private Sub cerca_aeroporto(ByVal txtIcao As TextBox, ByVal txtNome As TextBox, ByRef lat As Double, ByRef lon As Double)
        ' A code shorter than three characters, or any line status other than 1, leaves the name
        ' and coordinates untouched.
        If txtIcao.Text.Length < 3 Or status_linea <> 1 Then Exit Sub
        Try
            ' The reply is split on "#"; a reply with fewer than three fields, or a failed
            ' request, throws into the Catch, which puts the not-found message in the name.
            Dim campi As String() = leggi_https2("https://www.airline.example/acars/interface.asp?pwd1=YOUR_PASSWORD&cod1=apt&cod2=" & txtIcao.Text).Split("#"c)
            txtNome.Text = campi(0)
            ' lat and lon are ByRef, so passing the form fields latP, latA, latT and their lon
            ' partners writes the converted numbers straight into them; a non-numeric field throws
            ' before its assignment.
            lat = campi(1)
            lon = campi(2)
        Catch
            txtNome.Text = "Codice aeroporto non presente sul database Mediterranea"
        End Try
    End Sub

    Private Sub txtIcaoDep_LostFocus(sender As Object, e As EventArgs) Handles txtIcaoDep.LostFocus
        cerca_aeroporto(txtIcaoDep, txtNomeDep, latP, lonP)
    End Sub

    Private Sub txtIcaoArr_LostFocus(sender As Object, e As EventArgs) Handles txtIcaoArr.LostFocus
        cerca_aeroporto(txtIcaoArr, txtNomeArr, latA, lonA)
    End Sub

    Private Sub txtIcaoAlt_LostFocus(sender As Object, e As EventArgs) Handles txtIcaoAlt.LostFocus
        cerca_aeroporto(txtIcaoAlt, txtNomeAlt, latT, lonT)
    End Sub

    Private Sub txtAereo_LostFocus(sender As Object, e As EventArgs) Handles txtAereo.LostFocus
        If txtAereo.Text.Length < 3 Or status_linea <> 1 Then Exit Sub
        Dim nome As String = leggi_https2("https://www.airline.example/acars/interface.asp?pwd1=YOUR_PASSWORD&cod1=aereo&cod2=" & txtAereo.Text)
        ' An empty reply and the "Non decodificato" reply both show the not-found message.
        If nome = "" Or nome = "Non decodificato" Then nome = "Codice aereo non presente sul database Mediterranea"
        txtNomeAereo.Text = nome
    End Sub

    ' Il codice volo aggiorna partenza e destinazione (DEP#ARR); LIBERO non ha tratta
    Private Sub txtCodVolo_LostFocus(sender As Object, e As EventArgs) Handles txtCodVolo.LostFocus
        If txtCodVolo.Text.Length < 6 Or txtCodVolo.Text = "LIBERO" Or status_linea <> 1 Then Exit Sub
        Try
            ' The reply holds the departure and then the arrival; a reply without a "#" throws on
            ' tratta(1), and the code is replaced by "NON VALIDO".
            Dim tratta As String() = leggi_codice_volo_cod().Split("#"c)
            txtIcaoArr.Text = tratta(1)
            txtIcaoDep.Text = tratta(0)
            ' The airport lookups catch their own errors, so a failure there does not mark the
            ' flight code invalid.
            cerca_aeroporto(txtIcaoDep, txtNomeDep, latP, lonP)
            cerca_aeroporto(txtIcaoArr, txtNomeArr, latA, lonA)
        Catch
            txtCodVolo.Text = "NON VALIDO"
        End Try
    End Sub

End Class
