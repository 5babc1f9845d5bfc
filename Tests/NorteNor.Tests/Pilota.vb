''' <summary>
''' NorteNor started from a new data folder as Form1_Load starts it behind the licence check, with a
''' 737 parked at Fiumicino in the simulator and no internet (the airline's interface answers
''' nothing); Form1's timers held still so that only the test drives the program.
''' </summary>
Module Pilota
    Function Avvia() As Form1
        NewDataFolder()
        Interfaccia.Clear()
        Simulator.Park()
        IO.File.WriteAllText("consumi.txt", "320;2500" & vbCrLf & "738;2600" & vbCrLf)
        IO.File.WriteAllText("aerei.txt", "cod;miglia_orarie;capienza_libbre" & vbCrLf & "738;460;46000" & vbCrLf)
        IO.Directory.CreateDirectory("Aircraft/B738")
        IO.File.WriteAllText("Aircraft/B738/aircraft.cfg", "max_gross_weight = 112200 // lbs" & vbCrLf & "empty_weight = 88000" & vbCrLf)
        My.Forms.Form1 = Nothing
        My.Forms.Form2 = Nothing
        My.Forms.Form3 = Nothing
        Dim f = Form1
        f.inizializza()
        Ferma(f)
        CallPrivate(f, "TimerLinea_Tick", Nothing, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>Stops every timer of the form.</summary>
    Sub Ferma(ByVal f As Form)
        Dim c = CType(f.GetType().GetField("components", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ComponentModel.IContainer)
        For Each t In c.Components.OfType(Of Timer)()
            t.Stop()
        Next
    End Sub

    ''' <summary>A complete flight plan Fiumicino - Linate on the parked 737.</summary>
    Sub Piano(ByVal f As Form1)
        f.txtMatr.Text = "MED071"
        f.txtIcaoDep.Text = "LIRF"
        f.txtIcaoArr.Text = "LIML"
        f.txtIcaoAlt.Text = "LIMC"
        f.txtCodVolo.Text = "MED123"
        f.txtAereo.Text = "738"
        f.txtNomeAereo.Text = "Boeing 737-800"
        f.txtFL.Text = "330"
        f.ComboTipo.Text = "IFR"
        f.txtRotta.Text = "RAVAL UM729 ELB"
    End Sub

    ''' <summary>Start Log on a complete plan, going on in the disconnected mode.</summary>
    Function AvviaVolo() As Form1
        Dim f = Avvia()
        Piano(f)
        Clicca(f.Button1, DialogResult.Yes)
        Ferma(f)
        Return f
    End Function

    ''' <summary>
    ''' Started with the airline's interface answering (stubs/Interfaccia): the pages given, then the
    ''' site itself, which is how the program knows it is online; the plan filled in.
    ''' </summary>
    Function AvviaInLinea(ParamArray risposte() As String) As Form1
        Dim f = Avvia()
        Piano(f)
        For n = 0 To risposte.Length - 1 Step 2
            Interfaccia.Answer(risposte(n), risposte(n + 1))
        Next
        Interfaccia.Answer("https://www.virtualairline.example/", "")
        CallPrivate(f, "TimerLinea_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("Rilevata connessione a internet!", f.LabelNote.Text)
        Assert.Equal(1, f.status_linea)
        Return f
    End Function

    ''' <summary>Online with the plan's coordinates and flight code known, ready for Start Log.</summary>
    Function PianoInLinea() As Form1
        Dim f = AvviaInLinea("cod1=codvolo", "MED123")
        f.latP = 41.8003 : f.lonP = 12.2389
        f.latA = 45.445 : f.lonA = 9.2767
        Return f
    End Function

    ''' <summary>Start Log online: the flight has the economic handling.</summary>
    Function AvviaVoloInLinea() As Form1
        Dim f = PianoInLinea()
        Assert.Empty(Clicca(f.Button1))
        Ferma(f)
        Return f
    End Function
End Module
