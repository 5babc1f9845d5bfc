Imports System.IO

''' <summary>
''' Saves the application's state held on Form1 to plain files in the working directory and loads it
''' back. Flight state goes to dati_volo.dat, which is kept encrypted at rest through a single
''' module-wide Simple3Des instance; form fields go to gui.dat and menu check states to
''' NorteNor.ini. Each save and load pair writes and reads values one per line in the same fixed
''' order, so the two lists must change together. The module also looks up and inserts aircraft fuel
''' figures in consumi.txt and aerei.txt, reads the activation key from key.dat, reads values from
''' the simulator's aircraft configuration, and resets and appends to two error logs.
''' </summary>
Module funzioni_file


    ''' <summary>
    ''' Used by both cripta_dati_volo and decripta_dati_volo, so a saved dati_volo.dat can only be
    ''' read back through this same instance and key.
    ''' </summary>
    Private Crypto As New Crypto.Simple3Des("CRYPTO_KEY_PLACEHOLDER")
    ' *******************************************
    ' *** FUNZIONI FILE ***
    ' *******************************************

    ' #############################################################################
    ' #############################################################################
    ' *** GESTIONE FILE DATI_VOLO.DAT ***
    ' #############################################################################
    ' #############################################################################


    Public Sub salva_dati_volo()
        Try
            ' Opening without the append flag truncates any previous dati_volo.dat, so each save
            ' replaces the whole snapshot with plaintext lines until cripta_dati_volo runs at the
            ' end.
            Dim sw As New StreamWriter("dati_volo.dat")
            ' One value per line, in exactly the order carica_dati_volo reads them back; adding,
            ' removing or reordering a line here needs the same change there, or every later field
            ' is parsed into the wrong variable.
            sw.WriteLine(Form1.VoloInCorso)
            sw.WriteLine(Form1.StatusVolo)
            sw.WriteLine(Form1.VoloSconnesso)
            sw.WriteLine(Form1.OraLfs)
            sw.WriteLine(Form1.OraLpc)
            sw.WriteLine(Form1.OraDfs)
            sw.WriteLine(Form1.OraDpc)
            sw.WriteLine(Form1.OraAfs)
            sw.WriteLine(Form1.OraApc)
            sw.WriteLine(Form1.OraCfs)
            sw.WriteLine(Form1.OraCpc)
            sw.WriteLine(Form1.OraTT)
            sw.WriteLine(Form1.DataReport)
            sw.WriteLine(Form1.DiffUtcFs)
            sw.WriteLine(Form1.DiffUtcFs_tmp)
            sw.WriteLine(Form1.UtcJump)
            sw.WriteLine(Form1.TotalFuelStart)
            sw.WriteLine(Form1.TotalFuelStop)
            sw.WriteLine(Form1.TotalFuelImbarcato)
            sw.WriteLine(Form1.MultaDanniCarrello)
            sw.WriteLine(Form1.MultaUscitaPista)
            sw.WriteLine(Form1.Multa1000ft)
            sw.WriteLine(Form1.MultaStallo)
            sw.WriteLine(Form1.MultaCarburante)
            sw.WriteLine(Form1.MultaDiscesa)
            sw.WriteLine(Form1.PuntiTouch)
            sw.WriteLine(Form1.PuntiOverspeed)
            sw.WriteLine(Form1.PuntiDiscesa)
            sw.WriteLine(Form1.PuntiMulta)
            sw.WriteLine(Form1.PuntiExtra)
            sw.WriteLine(Form1.tipo_suolo)
            sw.WriteLine(Form1.tmp_carburante)
            sw.WriteLine(Form1.fuel_prevent)
            sw.WriteLine(Form1.TotalFuelAlPitStop)
            sw.WriteLine(Form1.AircraftFS)
            sw.WriteLine(Form1.MaxPax)
            sw.WriteLine(Form1.TotPax)
            sw.WriteLine(Form1.Sovraprezzo)
            sw.WriteLine(Form1.TAS)
            sw.WriteLine(Form1.touchDownRate)
            sw.WriteLine(Form1.MultaPilota)
            sw.WriteLine(Form1.PatchUscitaPistaDep)
            sw.WriteLine(Form1.PatchUscitaPistaArr)
            sw.WriteLine(Form1.MultaPax)
            sw.WriteLine(Form1.PuntiPax)
            sw.WriteLine(Form1.ConsumoMedioAereo)
            sw.WriteLine(Form1.BlockIni)
            sw.WriteLine(Form1.Transponder)
            sw.WriteLine(Form1.LandingLight)
            sw.WriteLine(Form1.Beacon)
            sw.WriteLine(Form1.Pitot)
            sw.WriteLine(Form1.PuntiTransponder)
            sw.WriteLine(Form1.PuntiLight)

            ' The three checklist position values are the last lines of the record, read back last
            ' as plain text.
            sw.WriteLine(Form1.CHK_mainfase)
            sw.WriteLine(Form1.CHK_fase)
            sw.WriteLine(Form1.CHK_sottofase)

            ' The writer must be closed before encrypting, because cripta_dati_volo reopens the
            ' same path for reading and then for rewriting.
            sw.Close()
            cripta_dati_volo()
        Catch ex As Exception
            ' Failures are only logged, so callers get no signal that the snapshot was not saved.
            funzioni_varie.log_errori_sys("ERRORE in scrittura dati_volo.dat", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the flight snapshot into Form1 when dati_volo.dat exists. The file is decrypted in
    ''' place, parsed line by line, then encrypted again so that on the normal path it goes back to
    ''' its stored form. A missing file leaves every Form1 field untouched.
    ''' </summary>
    Public Sub carica_dati_volo()
        ' Declared outside the Try so the Catch block can close a reader that is still open when
        ' parsing fails partway through.
        Dim sw As StreamReader = Nothing
        Try
            If File.Exists("dati_volo.dat") Then
                decripta_dati_volo()
                sw = New StreamReader("dati_volo.dat")
                ' CBool, CShort, CInt, CDbl and CDate convert using the current culture, so values
                ' must be in the regional format they were written with; a value that fails to
                ' convert jumps to the Catch, and the fields assigned before it keep their new
                ' values.
                Form1.VoloInCorso = CBool(sw.ReadLine())
                Form1.StatusVolo = CShort(sw.ReadLine())
                Form1.VoloSconnesso = CBool(sw.ReadLine())
                Form1.OraLfs = CDate(sw.ReadLine())
                Form1.OraLpc = CDate(sw.ReadLine())
                Form1.OraDfs = CDate(sw.ReadLine())
                Form1.OraDpc = CDate(sw.ReadLine())
                Form1.OraAfs = CDate(sw.ReadLine())
                Form1.OraApc = CDate(sw.ReadLine())
                Form1.OraCfs = CDate(sw.ReadLine())
                Form1.OraCpc = CDate(sw.ReadLine())
                Form1.OraTT = CDate(sw.ReadLine())
                ' Text fields are taken exactly as read, with no conversion.
                Form1.DataReport = sw.ReadLine()
                Form1.DiffUtcFs = CInt(sw.ReadLine())
                Form1.DiffUtcFs_tmp = CInt(sw.ReadLine())
                Form1.UtcJump = sw.ReadLine()
                Form1.TotalFuelStart = CDbl(sw.ReadLine())
                Form1.TotalFuelStop = CDbl(sw.ReadLine())
                Form1.TotalFuelImbarcato = CDbl(sw.ReadLine())
                Form1.MultaDanniCarrello = CDbl(sw.ReadLine())
                Form1.MultaUscitaPista = CDbl(sw.ReadLine())
                Form1.Multa1000ft = CDbl(sw.ReadLine())
                Form1.MultaStallo = CDbl(sw.ReadLine())
                Form1.MultaCarburante = CDbl(sw.ReadLine())
                Form1.MultaDiscesa = CDbl(sw.ReadLine())
                Form1.PuntiTouch = CInt(sw.ReadLine())
                Form1.PuntiOverspeed = CInt(sw.ReadLine())
                Form1.PuntiDiscesa = CInt(sw.ReadLine())
                Form1.PuntiMulta = CInt(sw.ReadLine())
                Form1.PuntiExtra = CInt(sw.ReadLine())
                Form1.tipo_suolo = CShort(sw.ReadLine())
                Form1.tmp_carburante = sw.ReadLine()
                Form1.fuel_prevent = CDbl(sw.ReadLine())
                Form1.TotalFuelAlPitStop = CDbl(sw.ReadLine())
                Form1.AircraftFS = sw.ReadLine()
                Form1.MaxPax = CInt(sw.ReadLine())
                Form1.TotPax = CInt(sw.ReadLine())
                Form1.Sovraprezzo = CInt(sw.ReadLine())
                Form1.TAS = CInt(sw.ReadLine())
                Form1.touchDownRate = CDbl(sw.ReadLine())
                Form1.MultaPilota = CDbl(sw.ReadLine())
                Form1.PatchUscitaPistaDep = sw.ReadLine()
                Form1.PatchUscitaPistaArr = sw.ReadLine()
                Form1.MultaPax = CDbl(sw.ReadLine())
                Form1.PuntiPax = CInt(sw.ReadLine())
                Form1.ConsumoMedioAereo = sw.ReadLine()
                Form1.BlockIni = sw.ReadLine()
                Form1.Transponder = sw.ReadLine()
                Form1.LandingLight = sw.ReadLine()
                Form1.Beacon = sw.ReadLine()
                Form1.Pitot = sw.ReadLine()
                Form1.PuntiTransponder = sw.ReadLine()
                Form1.PuntiLight = sw.ReadLine()

                Form1.CHK_mainfase = sw.ReadLine()
                Form1.CHK_fase = sw.ReadLine()
                Form1.CHK_sottofase = sw.ReadLine()

                sw.Close()
                ' Encrypts the file again right after reading so it is stored encrypted between
                ' runs.
                cripta_dati_volo()
            End If
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in lettura dati_volo.dat", ex.ToString)
            ' Closes the reader first so the file is free for cripta_dati_volo to rewrite.
            If sw IsNot Nothing Then sw.Close()
            cripta_dati_volo()
        End Try
    End Sub

    ''' <summary>
    ''' File.Delete does not throw when the file is absent, so only access errors reach the log.
    ''' </summary>
    Public Sub delete_dati_volo()
        Try
            File.Delete("dati_volo.dat")
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in cancellazione dati_volo.dat", ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole file, then reopens the same path for writing and replaces its content with
    ''' the encrypted text. The reader must be closed before the writer opens or the file is still
    ''' locked. Running it on content that is already encrypted encrypts it a second time, so it
    ''' must follow each plaintext write once.
    ''' </summary>
    Public Sub cripta_dati_volo()
        Dim strFile As String = ""
        Try
            Dim sr As New StreamReader("dati_volo.dat")
            strFile = sr.ReadToEnd
            sr.Close()
            Dim sw As New System.IO.StreamWriter("dati_volo.dat")
            sw.Write(Crypto.cripta(strFile))
            sw.Close()
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in criptatura dati_volo.dat", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Decrypts dati_volo.dat in place in two stages. The text is fully decrypted in memory first,
    ''' and the file is rewritten only after that succeeded. An undecryptable file is therefore kept
    ''' unchanged rather than truncated.
    ''' </summary>
    Public Sub decripta_dati_volo()
        Dim strFile As String = ""
        Try
            Using sr As New StreamReader("dati_volo.dat")
                strFile = Crypto.decripta(sr.ReadToEnd)
            End Using
        Catch ex As Exception
            ' non decifrabile: il file resta com'e'
            funzioni_varie.log_errori_sys("ERRORE in decriptatura dati_volo.dat", ex.ToString)
            Exit Sub
        End Try
        Try
            Dim sw As New System.IO.StreamWriter("dati_volo.dat")
            sw.Write(strFile)
            sw.Close()
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in criptatura dati_volo.dat", ex.ToString)
        End Try
    End Sub

    ' #############################################################################
    ' #############################################################################
    ' *** GESTIONE FILE GUI.DAT ***
    ' #############################################################################
    ' #############################################################################


    Public Sub salva_gui()
        Try
            ' Same fixed one-value-per-line layout that carica_gui reads; the two methods must
            ' stay aligned.
            Dim sw As New StreamWriter("gui.dat")
            sw.WriteLine(Form1.txtIcaoDep.Text)
            sw.WriteLine(Form1.txtIcaoArr.Text)
            sw.WriteLine(Form1.txtIcaoAlt.Text)
            sw.WriteLine(Form1.txtCodVolo.Text)
            sw.WriteLine(Form1.txtAereo.Text)
            sw.WriteLine(Form1.txtFL.Text)
            ' SelectedItem is written through its text form; an empty selection writes an empty
            ' line.
            sw.WriteLine(Form1.comboOnLine.SelectedItem)
            sw.WriteLine(Form1.ComboTipo.SelectedItem)
            sw.WriteLine(Form1.txtRotta.Text)
            sw.WriteLine(Form1.txtNomeDep.Text)
            sw.WriteLine(Form1.txtNomeArr.Text)
            sw.WriteLine(Form1.txtNomeAlt.Text)
            sw.WriteLine(Form1.txtNomeAereo.Text)
            sw.WriteLine(Form1.latP)
            sw.WriteLine(Form1.lonP)
            sw.WriteLine(Form1.latA)
            sw.WriteLine(Form1.lonA)
            sw.WriteLine(Form1.latT)
            sw.WriteLine(Form1.lonT)
            sw.WriteLine(Form1.chkCargo.CheckState)
            sw.Close()
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in scrittura gui.dat", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the form from gui.dat. Any failure, including a missing file, falls to the Catch,
    ''' which only selects the first entry in both combos; fields filled before the failure keep the
    ''' values already read.
    ''' </summary>
    Public Sub carica_gui()
        Try
            Dim sr As New StreamReader("gui.dat")
            Form1.txtIcaoDep.Text = sr.ReadLine()
            Form1.txtIcaoArr.Text = sr.ReadLine()
            Form1.txtIcaoAlt.Text = sr.ReadLine()
            Form1.txtCodVolo.Text = sr.ReadLine()
            Form1.txtAereo.Text = sr.ReadLine()
            Form1.txtFL.Text = sr.ReadLine()
            Form1.comboOnLine.SelectedItem = sr.ReadLine()
            Form1.ComboTipo.SelectedItem = sr.ReadLine()
            Form1.txtRotta.Text = sr.ReadLine()
            Form1.txtNomeDep.Text = sr.ReadLine()
            Form1.txtNomeArr.Text = sr.ReadLine()
            Form1.txtNomeAlt.Text = sr.ReadLine()
            Form1.txtNomeAereo.Text = sr.ReadLine()

            ' Coordinates are parsed with CDbl under the current culture, matching how salva_gui
            ' wrote them.
            Form1.latP = CDbl(sr.ReadLine())
            Form1.lonP = CDbl(sr.ReadLine())
            Form1.latA = CDbl(sr.ReadLine())
            Form1.lonA = CDbl(sr.ReadLine())
            Form1.latT = CDbl(sr.ReadLine())
            Form1.lonT = CDbl(sr.ReadLine())

            ' The line is parsed as a number and converted to Boolean: zero unchecks the box and
            ' any other value checks it.
            Form1.chkCargo.Checked = Short.Parse(sr.ReadLine())
            sr.Close()
        Catch ex As Exception
            ' Fallback so both combos have a selection when gui.dat is missing or unreadable.
            Form1.comboOnLine.SelectedIndex = 0
            Form1.ComboTipo.SelectedIndex = 0
        End Try
    End Sub
    Public Sub delete_gui()
        Try
            File.Delete("gui.dat")
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in cancellazione gui.dat", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first line of flag_voci_hostess.dat is used; errors are silently ignored, leaving
    ''' Form1.flag_voci_hostess as it was.
    ''' </summary>
    Public Sub carica_flag_voci_hostess()
        Try
            If File.Exists("flag_voci_hostess.dat") Then
                Dim sr As New StreamReader("flag_voci_hostess.dat")
                Form1.flag_voci_hostess = sr.ReadLine()
                sr.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ' #############################################################################
    ' #############################################################################
    ' *** MENU VARI ***
    ' #############################################################################
    ' #############################################################################

    Public Sub salva_NorteNor_ini()
        ' Salva flag di abilitazione menu vari
        Try
            ' Eight menu check states, one per line, in the order carica_NorteNor_ini assigns
            ' them.
            Dim sw As New StreamWriter("NorteNor.ini")
            sw.WriteLine(Form1.menuSysTray.CheckState)
            sw.WriteLine(Form1.menuDati.CheckState)
            sw.WriteLine(Form1.menuAutosave.CheckState)
            sw.WriteLine(Form1.menuSincronia.CheckState)
            sw.WriteLine(Form1.MenuScollegaLL.CheckState)
            sw.WriteLine(Form1.MenuVociHostess.CheckState)
            sw.WriteLine(Form1.MenuVociHostessENG.CheckState)
            sw.WriteLine(Form1.MenuBeaconParkBreak.CheckState)
            sw.Close()
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in scrittura NorteNor.ini", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each line is parsed as a number, with nonzero meaning checked; the first missing or
    ''' unparsable line silently stops the load, and later menus keep their current state.
    ''' </summary>
    Public Sub carica_NorteNor_ini()
        Try
            Dim sr As New StreamReader("NorteNor.ini")
            Form1.menuSysTray.Checked = Short.Parse(sr.ReadLine())
            Form1.menuDati.Checked = Short.Parse(sr.ReadLine())
            Form1.menuAutosave.Checked = Short.Parse(sr.ReadLine())
            Form1.menuSincronia.Checked = Short.Parse(sr.ReadLine())
            Form1.MenuScollegaLL.Checked = Short.Parse(sr.ReadLine())
            Form1.MenuVociHostess.Checked = Short.Parse(sr.ReadLine())
            Form1.MenuVociHostessENG.Checked = Short.Parse(sr.ReadLine())
            Form1.MenuBeaconParkBreak.Checked = Short.Parse(sr.ReadLine())
            sr.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Looks up the fuel consumption for an aircraft code in consumi.txt, whose lines are
    ''' code;value and whose first field must equal aereo exactly. It returns the second field as a
    ''' string, or 0 when the form's aircraft is RAD, when no line matches, or on any failure.
    ''' </summary>
    Public Function get_consumo(ByVal aereo As String)
        Try
            ' This checks the form's aircraft text, not the aereo argument.
            If (Form1.txtAereo.Text = "RAD") Then
                Return 0
            End If
            Using sr As System.IO.StreamReader = New System.IO.StreamReader("consumi.txt")
                Dim txt As String
                txt = sr.ReadLine()
                Dim txt_split() As String = txt.Split(";")
                ' The first line is checked before the loop, so the loop starts from the second
                ' line.
                If txt_split(0) = aereo Then
                    Return txt_split(1)
                End If
                While (txt IsNot Nothing)
                    txt = sr.ReadLine()
                    txt_split = txt.Split(";")
                    If txt_split(0) = aereo Then
                        Return txt_split(1)
                    End If
                End While
            End Using
            Return 0
        Catch ex As Exception
            ' Any exception, including a missing consumi.txt, offers to add the code through
            ' add_aereo with default values.
            If MsgBox("Codice aereo non presente sui file MDA, vuoi inserirlo?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                add_aereo(aereo)
                MsgBox("Nuovo aereo inserito con valori fittizi, aggiustali dal Fuel Planner")
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts cod into consumi.txt and aerei.txt, keeping each list ordered by its first three
    ''' characters. Each file is first copied to a *_old.txt backup and then rewritten from that
    ''' copy, with the new record placed just before the first line whose prefix sorts after cod.
    ''' Example: with lines AAA;.. and CCC;.. and cod BBB, comparing CCC to BBB is positive, so
    ''' BBB;80 is written before CCC. If a prefix already equals cod, okStampato is set and nothing
    ''' is added.
    ''' </summary>
    Public Sub add_aereo(ByVal cod As String)
        Try
            Dim line As String
            Dim file As System.IO.StreamReader = New System.IO.StreamReader("consumi.txt")
            Dim file_temp As System.IO.StreamWriter = New System.IO.StreamWriter("consumi_old.txt")
            While (Not file.EndOfStream)
                line = file.ReadLine()
                file_temp.WriteLine(line)
            End While
            file.Close()
            file_temp.Close()
            Dim okStampato As Boolean = False
            file = New System.IO.StreamReader("consumi_old.txt")
            file_temp = New System.IO.StreamWriter("consumi.txt")
            While (Not file.EndOfStream)
                line = file.ReadLine()
                ' String.Compare with two arguments is culture-sensitive and case-sensitive, and
                ' that decides both the duplicate check and the insertion point.
                If String.Compare(Microsoft.VisualBasic.Left(line, 3), cod) = 0 Then
                    okStampato = True
                End If
                If ((String.Compare(Microsoft.VisualBasic.Left(line, 3), cod) > 0) And okStampato = False) Then
                    'stampo il record nuovo
                    file_temp.WriteLine(cod & ";80")
                    okStampato = True
                End If
                file_temp.WriteLine(line)
            End While
            ' When no existing line sorts after cod, the record is appended at the end.
            If okStampato = False Then file_temp.WriteLine(cod & ";80")
            file.Close()
            file_temp.Close()
        Catch ex As Exception
        End Try
        ' A separate Try, so a failure on consumi.txt does not stop the update of aerei.txt.
        Try
            Dim line As String
            'aerei.txt
            Dim file As System.IO.StreamReader = New System.IO.StreamReader("aerei.txt")
            Dim file_temp As System.IO.StreamWriter = New System.IO.StreamWriter("aerei_old.txt")
            While (Not file.EndOfStream)
                line = file.ReadLine()
                file_temp.WriteLine(line)
            End While
            file.Close()
            file_temp.Close()
            file = New System.IO.StreamReader("aerei_old.txt")
            file_temp = New System.IO.StreamWriter("aerei.txt")
            Dim okStampato As Boolean = False
            While (Not file.EndOfStream)
                line = file.ReadLine()
                If String.Compare(Microsoft.VisualBasic.Left(line, 3), cod) = 0 Then
                    okStampato = True
                End If
                ' Same ordered insert as above, except that a line whose first three characters
                ' are the literal text cod is never chosen as the insertion point.
                If ((String.Compare(Microsoft.VisualBasic.Left(line, 3), "cod") <> 0) And (String.Compare(Microsoft.VisualBasic.Left(line, 3), cod) > 0) And okStampato = False) Then
                    'stampo il record nuovo
                    file_temp.WriteLine(cod & ";80;0")
                    okStampato = True
                End If
                file_temp.WriteLine(line)
            End While
            If okStampato = False Then file_temp.WriteLine(cod & ";80;0")
            file.Close()
            file_temp.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first line of key.dat and stores it raw in Form1.MAIL_CRIP. It then decodes the
    ''' line from Base64 as UTF-8 and shows the result in txtMatr, which is locked against editing.
    ''' Without key.dat the form is disabled and the application exits. Every path that returns
    ''' gives an empty string.
    ''' </summary>
    Public Function controlla_attivazione(ByVal f As Form1)
        If IO.File.Exists("key.dat") Then
            Dim sr As New IO.StreamReader("key.dat")
            Dim txt As String = sr.ReadLine
            Form1.MAIL_CRIP = txt
            sr.Close()
            ' A leading double quote triggers a repair: TimerAss is stopped, quotes and closing
            ' parentheses are stripped, and the cleaned text is written back to key.dat before
            ' decoding.
            If Left(txt, 1) = Chr(34) Then
                Form1.TimerAss.Enabled = False
                txt = txt.Replace(Chr(34), "")
                txt = txt.Replace(")", "")
                MsgBox("Attenzione: la tua chiave di attivazione KEY.DAT sembra corrotta. MDA cercherà di ripararla e tutto poi dovrebbe funzionare. Nel caso avessi ancora problemi puoi provare a riscaricarla o puoi chiedere aiuto sul forum di Vallaro.")
                Dim sw As New System.IO.StreamWriter("key.dat")
                sw.WriteLine(txt)
                sw.Close()
            End If
            ' FromBase64String throws on text that is not valid Base64; there is no Try here, so
            ' the exception reaches the caller.
            Dim toEncodeAsBytes As Byte() = System.Convert.FromBase64String(txt)
            Dim returnValue As String = System.Text.Encoding.UTF8.GetString(toEncodeAsBytes)
            ' A decoded value starting with either prefix sets the access level to Guest;
            ' otherwise ACCESS is left as it is here.
            If Left(returnValue, 3) = "ROM" Or Left(returnValue, 3) = "MIL" Then
                Form1.ACCESS = "Guest"
            End If
            Form1.txtMatr.Text = returnValue
            Form1.txtMatr.Enabled = False
        Else
            MsgBox("Chiave di attivazione non valida")
            f.Enabled = False
            Application.Exit()
        End If
        Return ""
    End Function


    ''' <summary>
    ''' Returns the raw first line of key.dat, or an empty string when the file is missing or
    ''' unreadable.
    ''' </summary>
    Public Function get_key()
        Try
            If File.Exists("key.dat") Then
                Dim sr As New IO.StreamReader("key.dat")
                Dim txt As String = sr.ReadLine
                sr.Close()
                Return txt
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return ""
    End Function

    Public Function get_key2()
        ' True only when the raw, undecoded key text ends with these four characters.
        If Strings.Right(get_key(), 4) = "MDcx" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Recreates both log files, overwriting earlier content, each with a three-line banner; a
    ''' failure shows a red message on LabelErr instead of throwing.
    ''' </summary>
    Public Sub AzzeraLog()
        Dim fileOut As StreamWriter
        Dim fileOut2 As StreamWriter
        Try
            fileOut = New StreamWriter("ErroriSistema.txt")
            fileOut2 = New StreamWriter("ErroriFS.txt")
            fileOut.WriteLine("****************************************************************************")
            fileOut.WriteLine("NorteNor by Luca Bianchi - Log di gestione eccezioni riguardanti l'uso del programma")
            fileOut.WriteLine("****************************************************************************")
            fileOut2.WriteLine("****************************************************************************")
            fileOut2.WriteLine("NorteNor by Luca Bianchi - Log di gestione eccezioni riguardanti il volo")
            fileOut2.WriteLine("****************************************************************************")
            fileOut.Close()
            fileOut2.Close()
        Catch ex As Exception
            Form1.LabelErr.ForeColor = Color.Red
            Form1.LabelErr.Text = "Errore di scrittura nel file log errori!"
        End Try
    End Sub

    ''' <summary>
    ''' The True argument opens the file in append mode and creates it if missing, so each call adds
    ''' one line.
    ''' </summary>
    Public Sub ScriviLogErroriSys(ByVal str As String)
        Try
            Dim fileOut As StreamWriter = New StreamWriter("ErroriSistema.txt", True)
            fileOut.WriteLine(str)
            fileOut.Close()
        Catch ex As Exception
            Form1.LabelErr.ForeColor = Color.Red
            Form1.LabelErr.Text = "Errore di scrittura nel file log errori!"
        End Try
    End Sub

    ''' <summary>
    ''' Same as ScriviLogErroriSys, but for the flight log file.
    ''' </summary>
    Public Sub ScriviLogErroriFS(ByVal str As String)
        Try
            Dim fileOut As StreamWriter = New StreamWriter("ErroriFS.txt", True)
            fileOut.WriteLine(str)
            fileOut.Close()
        Catch ex As Exception
            Form1.LabelErr.ForeColor = Color.Red
            Form1.LabelErr.Text = "Errore di scrittura nel file log errori!"
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number on the first line of the simulator's aircraft configuration file that
    ''' starts with dat. It takes the text after the first equals sign and before any slash. The
    ''' path comes from Form1.i and switches to the FSX path when the version is FSX. A missing
    ''' file, no matching line or an unparsable value all give 0.
    ''' </summary>
    Public Function get_cfg_dat(ByVal dat)
        Dim path As String = Form1.i.getPathAircraftCfg
        If Form1.i.getFSVersion = "FSX" Then
            path = Form1.i.getPathAircraftCfg_FSX
        End If
        Try
            If System.IO.File.Exists(path) Then
                Dim sr As New System.IO.StreamReader(path)
                While Not sr.EndOfStream
                    Dim str As String = sr.ReadLine
                    If Left(str, Len(dat)) = dat Then
                        sr.Close()
                        str = str.Split("="c)(1)
                        ' Adding 0 forces a numeric conversion of the text: for the line
                        ' max=120/x, splitting on = gives 120/x, splitting on / gives 120, and the
                        ' result is 120. An empty or non-numeric value throws and the Catch
                        ' returns 0.
                        Return CDbl(str.Split("/")(0) + 0)
                    End If
                End While
                sr.Close()
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
        Return 0
    End Function

    ' consumo orario misurato nel volo (carburante consumato / ore di blocco) in consumi.txt per il Fuel Planner
    Public Sub fuel_planner_write()
        Try
            ' Minutes between OraLfs and OraCfs; a zero or negative span leaves consumi.txt
            ' untouched and avoids dividing by zero.
            Dim minuti As Long = DateDiff("n", Form1.OraLfs, Form1.OraCfs)
            If minuti <= 0 Then Exit Sub
            ' Hourly consumption rounded to a whole number: 300 units used over 90 minutes gives
            ' 300 / 90 * 60 = 200.
            Dim consumo As String = Format(get_Total_fuel_used() / minuti * 60, "0")
            Dim righe() As String = File.ReadAllLines("consumi.txt")
            For k = 0 To righe.Length - 1
                ' Every line whose code equals the form's aircraft text is replaced; if none
                ' matches, the file is rewritten unchanged and no line is added.
                If righe(k).Split(";"c)(0) = Form1.txtAereo.Text Then righe(k) = Form1.txtAereo.Text & ";" & consumo
            Next
            File.WriteAllLines("consumi.txt", righe)
        Catch ex As Exception
            funzioni_varie.log_errori_sys("ERRORE in scrittura consumi.txt", ex.ToString)
        End Try
    End Sub

End Module
