Imports System.IO
Imports NorteNorLIB

' *******************************************
' *** REPORT DEL VOLO (report.dat) ***
' le righe del volo iniziano con il loro codice: "05-" orari, "10-" eventi, "20-" pesi, "$$-" bonus persi
' *******************************************
Module funzioni_report

    ''' <summary>
    ''' A relative name, so the file is opened in the process's current working directory; every
    ''' method below reads or writes this one file.
    ''' </summary>
    Private Const REPORT As String = "report.dat"

    ' prefisso dei file del volo (traccia KML, dati pirep)
    Public Function Report_identificativo() As String
        ' With txtMatr holding "123" this returns "123_"; Report_copia also starts its file names
        ' with it.
        Return Form1.txtMatr.Text & "_"
    End Function

    ' codice della riga seguito dall'ora UTC reale
    Public Function codice(ByVal prefisso As String) As String
        ' Called with "10-" at 14:05 UTC it returns "10-14:05 ", the trailing space separating the
        ' text that follows.
        Return prefisso & Format(Date.UtcNow, "HH:mm") & " "
    End Function

    Public Sub Report_riga(ByVal testo As String)
        ' Opens in append mode, creating the file if absent, and closes after each line so it is
        ' written out before the next call; on failure the line is lost and only logged.
        Try
            Dim sw As New StreamWriter(REPORT, True)
            sw.WriteLine(testo)
            sw.Close()
        Catch ex As Exception
            log_errori_sys("ERRORE in scrittura report.dat", ex.ToString)
        End Try
    End Sub

    ' nuovo report: dati del piano di volo
    Public Sub Report_intestazione(ByVal i As FSinterface)
        ' Opening with append False overwrites any earlier report, so this must run before the
        ' flight's Report_riga calls; DataReport is set first because the title line prints it.
        Try
            Form1.DataReport = Format(Date.UtcNow, "dd/MM/yyyy")
            Dim sw As New StreamWriter(REPORT, False)
            sw.WriteLine("NorteNor " & Form1.VERSIONE & " - Report del " & Form1.DataReport & " - Pilota " & Form1.txtMatr.Text)
            sw.WriteLine("Volo " & Form1.txtCodVolo.Text & " " & Form1.txtIcaoDep.Text & "-" & Form1.txtIcaoArr.Text & " alternato " & Form1.txtIcaoAlt.Text & " - " & Form1.ComboTipo.Text & " FL" & Form1.txtFL.Text & " - rotta " & Form1.txtRotta.Text)
            sw.WriteLine("Aereo " & Form1.txtAereo.Text & If(Form1.chkCargo.Checked, " cargo", "") & " - nel simulatore: " & i.getAircraftFS & " (" & i.getFSVersion & ") - on-line: " & Form1.comboOnLine.Text)
            sw.Close()
        Catch ex As Exception
            log_errori_sys("ERRORE in Report_intestazione", ex.ToString)
        End Try
    End Sub

    ' blocco di chiusura: orari, carburante, atterraggio, distanza, economia e punteggio
    Public Sub Report_chiusura(ByVal i As FSinterface)
        Try
            ' The stop fuel is read from the simulator and stored before the fuel line prints it.
            Form1.TotalFuelStop = i.getTotalFuel
            Report_riga(codice("05-") & "Orari FS UTC - start log " & Format(Form1.OraLfs, "HH:mm") & ", decollo " & Format(Form1.OraDfs, "HH:mm") & ", atterraggio " & Format(Form1.OraAfs, "HH:mm") & ", stop log " & Format(Form1.OraCfs, "HH:mm"))
            ' Flight time runs from takeoff to landing, block time from start log to stop log,
            ' both as hh:mm via date_diff.
            Report_riga(codice("05-") & "Tempo di volo " & date_diff(Form1.OraDfs, Form1.OraAfs) & " - tempo di blocco " & date_diff(Form1.OraLfs, Form1.OraCfs))
            Report_riga(codice("20-") & "Carburante: start log " & Form1.TotalFuelStart.ToString("f0") & " kg, imbarcato " & Form1.TotalFuelImbarcato.ToString("f0") & " kg, stop log " & Form1.TotalFuelStop.ToString("f0") & " kg, consumato " & get_Total_fuel_used().ToString("f0") & " kg")
            Report_riga(codice("10-") & "Touchdown " & Format(Form1.touchDownRate, "0") & " ft/min - distanza " & Format(get_distanza(), "0") & " nm - TAS max " & Form1.TAS & " ktn - pax " & get_pax())
            ' Cargo flights report the cargo value, passenger flights the ticket total and the
            ' price per passenger.
            If Form1.chkCargo.Checked Then
                Report_riga(codice("10-") & "Cargo € " & get_cargo_load())
            Else
                Report_riga(codice("10-") & "Biglietti € " & get_prezzo_biglietto_TOT() & " (" & get_prezzo_biglietto() & " a pax)")
            End If
            Report_riga(codice("10-") & "Costi € - assicurazione " & get_assicurazione() & ", tasse " & Format(get_tax(), "0") & ", manutenzione " & get_manutenzione() & ", carburante " & Format(get_spesa_fuel(), "0") & ", volo libero " & Format(get_tax_volo_libero(), "0") & ", multe " & Format(get_multe(), "0"))
            Report_riga(codice("10-") & "Totale € " & Format(get_TOT(), "0"))
            Report_riga(codice("10-") & "Punteggio " & get_tot_punteggio() & " - touchdown " & Form1.PuntiTouch & ", condotta " & get_condotta_volo() & ", multe " & get_num_multe())
        Catch ex As Exception
            log_errori_sys("ERRORE in Report_chiusura", ex.ToString)
        End Try
    End Sub

    Public Function Report_leggi() As String
        Try
            ' A missing or unreadable report yields an empty string rather than an exception.
            Return File.ReadAllText(REPORT)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function Report_splitta() As String()
        ' Both CRLF and LF line ends split, and blank lines are dropped: "a" CRLF CRLF "b" gives
        ' {"a", "b"}.
        Return Report_leggi().Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' copia di report.dat in Report/, con l'estensione data; il nome della copia
    Private Function Report_copia(ByVal estensione As String) As String
        ' The name joins txtMatr_, the flight code and UTC time to the minute, e.g.
        ' Report/123_X1_yyyyMMdd_HHmm.dat; a second copy in the same minute with the same
        ' extension overwrites the first.
        If Not Directory.Exists("Report") Then Directory.CreateDirectory("Report")
        Dim nome As String = "Report/" & Report_identificativo() & Form1.txtCodVolo.Text & "_" & Format(Date.UtcNow, "yyyyMMdd_HHmm") & estensione
        File.Copy(REPORT, nome, True)
        Return nome
    End Function

    ' copia del report inviato, "" se e' andata bene
    Public Function Report_salva() As String
        Try
            ' The copy's name is not needed here; any exception is logged and its message returned
            ' to the caller.
            Report_copia(".dat")
            Return ""
        Catch ex As Exception
            log_errori_sys("ERRORE in Report_salva", ex.ToString)
            Return "Non e' stato possibile salvare una copia del report: " & ex.Message
        End Try
    End Function

    Public Function Report_salva_txt() As String
        Try
            ' Returns the copy's path on success and a fixed message on failure.
            Return "Report salvato in " & Report_copia(".txt")
        Catch ex As Exception
            log_errori_sys("ERRORE in Report_salva_txt", ex.ToString)
            Return "Errore nel salvataggio del report"
        End Try
    End Function

    Public Sub report_delete()
        Try
            ' File.Delete does not throw when the file is already absent, so only real failures,
            ' such as a locked file, are logged.
            File.Delete(REPORT)
        Catch ex As Exception
            log_errori_sys("ERRORE in cancellazione report.dat", ex.ToString)
        End Try
    End Sub

    ' invia report e traccia all'interfaccia della compagnia; la risposta, "" se l'invio non e' riuscito
    Public Function trasmetti_report() As String
        Try
            ' Sends three form fields, txtMatr, the report text and the KML track, as a POST
            ' through UploadValues; the reply is decoded as UTF-8, and any failure returns "".
            Dim wc As New System.Net.WebClient
            Dim dati As New System.Collections.Specialized.NameValueCollection
            dati.Add("matr", Form1.txtMatr.Text)
            dati.Add("report", Report_leggi())
            dati.Add("traccia", KML_leggi())
            ' SecurityProtocol is a process-wide setting, not limited to this upload.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            Return System.Text.Encoding.UTF8.GetString(wc.UploadValues("https://www.airline.example/acars/interface.asp?pwd1=YOUR_PASSWORD&cod1=report", dati))
        Catch ex As Exception
            log_errori_sys("ERRORE in trasmissione report", ex.ToString)
            Return ""
        End Try
    End Function

End Module
