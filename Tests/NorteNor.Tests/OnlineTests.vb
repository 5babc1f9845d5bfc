''' <summary>
''' NorteNor with the airline's interface answering (stubs/Interfaccia): the pages each test gives,
''' then the site itself, which is how the program knows it is online.
''' </summary>
Public Class OnlineTests
    ''' <summary>
    ''' Invokes the private LostFocus handler of the named field, as when the user leaves it.
    ''' </summary>
    Private Shared Sub Esce(ByVal f As Form, ByVal campo As String)
        CallPrivate(f, campo & "_LostFocus", Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Sub TimerAssReadsThePilotsMailNewsFlightsAndAssignmentsAndThePanelTheMetars()
        ' Keys and answers are given in pairs, and the first key the address contains wins.
        ' 42#Primo Ufficiale#3#1#57 fills the pilot's hours, grade and two counters, and the
        ' second assignment LIML-LIRF appears in LabelAss2.
        Dim f = AvviaInLinea("aggiorna_mail.asp?matr=MED071", "2", "aggiorna_news.asp?matr=MED071", "1",
                             "controllo_interfaccia.asp?matr=MED071", "SI", "cod1=assegnazioni&cod2=MED071", "LIRF-LIML#LIML-LIRF",
                             "cod1=ore&cod2=MED071", "42#Primo Ufficiale#3#1#57", "cod1=metar&cod2=LIML", "LIML 151020Z 31005KT CAVOK 08/02 Q1021")
        CallPrivate(f, "TimerAss_Tick", f.TimerAss, EventArgs.Empty)
        Assert.Equal("2 mail non lette", f.LabelMail.Text)
        Assert.Equal("1 news non letta", f.LabelNews.Text)
        Assert.Equal("Hai dei voli non spediti sull'interfaccia", f.LabelInter.Text)
        Assert.Equal("Vai all'interfaccia", f.LabelInter1.Text)
        Assert.Equal("LIML-LIRF", f.LabelAss2.Text)
        Assert.Equal("Primo Ufficiale", f.LabelGrado.Text)
        Assert.Equal("3", f.LabelAssN.Text)
        Assert.Equal("57", f.LabelAssN02.Text)
        Assert.Equal(42, f.OrePilota)
        ' After the first tick the timer interval is 600000 ms, ten minutes.
        Assert.Equal(600000, f.TimerAss.Interval)

        Clicca(f.Button10)
        Ferma(Form2)
        Assert.Equal("LIML 151020Z 31005KT CAVOK 08/02 Q1021", Form2.txtMetarArr.Text)
        ' Only the arrival METAR has an answer, so the departure field shows the undecoded text.
        Assert.Equal("Non decodificato", Form2.txtMetarDep.Text)
    End Sub

    <Fact>
    Sub StartLogOnlineLooksUpThePlanChecksTheDepartureThenStartsAndReportsToTheRadar()
        Dim f = AvviaInLinea("cod1=apt&cod2=LIRF", "Roma Fiumicino#41.8003#12.2389", "cod1=apt&cod2=LIML", "Milano Linate#45.445#9.2767",
                             "cod1=apt&cod2=LIMC", "Milano Malpensa#45.6306#8.7281", "cod1=aereo&cod2=738", "Boeing 737-800 WL",
                             "cod1=volo&cod2=MED123", "LIRF#LIML", "cod1=pilota&cod2=MED071", "Mario Rossi", "cod1=codvolo", "MED123",
                             "cod1=orario&cod2=MED123", "14:00", "cod1=compatibilita&cod2=738", "SI", "radar_entry.asp", "OK")
        ' Clearing departure and arrival shows that leaving the flight-code field fills them from
        ' the flight lookup LIRF#LIML.
        f.txtIcaoDep.Text = "" : f.txtIcaoArr.Text = ""
        Esce(f, "txtCodVolo")
        ' XXXX and ZZZ have no answer of their own, and the program marks both as not in the
        ' database. Start Log therefore still refuses.
        f.txtIcaoAlt.Text = "XXXX"
        Esce(f, "txtIcaoAlt")
        f.txtAereo.Text = "ZZZ"
        Esce(f, "txtAereo")
        Assert.Equal("LIRF", f.txtIcaoDep.Text)
        Assert.Equal("Milano Linate", f.txtNomeArr.Text)
        Assert.Equal({41.8003, 12.2389, 45.445, 9.2767}, {f.latP, f.lonP, f.latA, f.lonA})
        Assert.Equal("Codice aeroporto non presente sul database Mediterranea", f.txtNomeAlt.Text)
        Assert.Equal("Codice aereo non presente sul database Mediterranea", f.txtNomeAereo.Text)
        Assert.Contains("Tutti i campi devono essere valorizzati correttamente", Clicca(f.Button1, DialogResult.No))

        f.txtIcaoAlt.Text = "LIMC"
        Esce(f, "txtIcaoAlt")
        f.txtAereo.Text = "738"
        Esce(f, "txtAereo")
        Assert.Equal(45.6306, f.latT)
        Assert.Equal("Boeing 737-800 WL", f.txtNomeAereo.Text)
        ' Off the departure coordinates, Start Log refuses and LabelErr gives the airport's
        ' position. For example, 12.2389 becomes 0.2389 * 60 = 14.334 minutes, and 0.334 * 60 = 20
        ' seconds, shown as 14' 20''.
        Simulator.Position(41.9, 12.5, 15)
        Assert.Equal({"Attenzione - Non risulti posizionato all'apt di partenza"}, Clicca(f.Button1))
        Assert.Equal("AVVISO - Le coordinate di LIRF Risultano N 41° 48' 01'' E 12° 14' 20''", f.LabelErr.Text)
        Assert.Equal(0, f.StatusVolo)

        ' At LIRF's exact position Start Log shows no message and starts connected, with the
        ' pilot's name from the lookup. A radar entry carrying fase=1 and the latitude is sent.
        Simulator.Position(41.8003, 12.2389, 15)
        Assert.Empty(Clicca(f.Button1))
        Ferma(f)
        Assert.Equal("Report avviato - Have a safe flight Mario Rossi!", f.LabelErr.Text)
        Assert.Equal(1, f.StatusVolo)
        Assert.False(f.VoloSconnesso)
        Assert.Contains(Interfaccia.Requests, Function(r) r.RequestUri.Query.StartsWith("?matr=MED071&fase=1&lat=41"))

        Form3.txtIcaoInt.Text = "LIML"
        Esce(Form3, "txtIcaoInt")
        Assert.Equal("Milano Linate", Form3.txtNomeInt.Text)
        Assert.True(checklist.intermedio_Attivo)
    End Sub

    <Fact>
    Sub ALowLoadIsFinedOnceHoweverOftenTheStartIsRefused()
        Dim f = PianoInLinea()
        ' Drops the ZFW to 92000 lbs, below the 110000 that Park sets, which raises the passenger
        ' warning.
        Poke(&H3BFC, BitConverter.GetBytes(CInt(92000 * 256)))
        Simulator.Flags(True, False)
        Assert.Equal({"Devi essere al gate con i freni di parcheggio inseriti per poter avviare il volo"}, Clicca(f.Button1))
        Assert.True(Visibile(f.LabelPaxWarning))
        Simulator.Flags(True, True)
        Assert.Empty(Clicca(f.Button1))
        Ferma(f)
        Clicca(f.Button2)
        Dim righe = Report_splitta()
        ' The start is refused once for the brake, then accepted. The report holds a line ending
        ' in multe 300, and its last line ends in multe 1.
        Assert.Contains(righe, Function(r) r.EndsWith(", multe 300"))
        Assert.EndsWith(", multe 1", righe.Last())
    End Sub

    <Fact>
    Sub SendLogPostsReportAndTrackShowsTheReplyAndKeepsACopy()
        Dim f = AvviaVolo()
        Clicca(f.Button2)
        ' The answer is added after the offline start, so only the report post is answered.
        Interfaccia.Answer("cod1=report", "Report ricevuto, volo MED123 registrato")
        Assert.Empty(Clicca(f.Button3))
        Assert.Equal("Report ricevuto, volo MED123 registrato", f.LabelReport.Text)
        Dim inviato = Interfaccia.Requests.Last()
        Assert.Equal("POST", inviato.Method)
        Dim dati = Net.WebUtility.UrlDecode(inviato.Data)
        ' The decoded POST body begins with the pilot, the report text and the KML track.
        Assert.StartsWith("matr=MED071&report=" & IO.File.ReadAllText("report.dat") & "&traccia=" & KML_leggi(), dati)
        Assert.Equal(IO.File.ReadAllText("report.dat"), IO.File.ReadAllText(IO.Directory.GetFiles("Report").Single()))
    End Sub
End Class
