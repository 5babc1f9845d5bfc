''' <summary>
''' Tests for the airport search window. Search repeats what loading does behind the licence check:
''' it writes a plain apt.dat, encrypts it, runs the decrypt/read/encrypt cycle and then clicks
''' Button1 with an ICAO. The fixture database puts twelve alternates within a degree of Fiumicino,
''' so each search result can be checked row by row, including the gray runway cell for the one with
''' runway 0.
''' </summary>
Public Class Form3Tests
    ''' <summary>What Form3_Load does behind the licence check, then a search as Button1 runs it.</summary>
    Private Function Search(ByVal icao As String) As Form3
        NewDataFolder()
        AptDat.Write(Form3.Nrec)
        ' The file is encrypted first so that the load path finds it as it would in use.
        apt_cripta()
        Dim f = Form3
        opzioniInternazionli1()
        apt_decripta()
        leggi_apt()
        apt_cripta()
        f.txtIcaoArr.Text = icao
        Clicca(f.Button1)
        Return f
    End Function

    <Fact>
    Sub WithoutKeyTheProgramRefusesAndIsDisabled()
        NewDataFolder()
        Dim f As New Form3
        Dim seen = Answering(DialogResult.OK, Sub() controlla_attivazione1(f))
        Assert.Equal({"Chiave di attivazione non valida"}, seen)
        Assert.False(f.Enabled)
        ' A refused key creates no key.dat.
        Assert.False(IO.File.Exists("key.dat"))
    End Sub

    <Fact>
    Sub SearchShowsDestinationAndAlternatesWithRunwayAndDistance()
        Dim f = Search("LIRF")
        Assert.Equal("", f.txtErr.Text)
        ' Fiumicino is written to apt.dat with decimal commas and must come back with points.
        Assert.Equal("LIRF - Roma Fiumicino - max_rw_len: 12795" & vbCrLf & "lat: 41.8003 lon: 12.2389", f.txtOutput.Text)
        ' After a search, apt.dat on disk is no longer plain text.
        Assert.False(IO.File.ReadAllText("apt.dat").StartsWith("LIRF#"))
        Dim grid = f.DataGridView1
        ' All twelve alternates are listed; LA01 is first, at runway 6001 and distance 3.0.
        Assert.Equal(12, f.Nout)
        Assert.Equal(12, CType(grid.DataSource, DataView).Count)
        Dim first = CType(grid.DataSource, DataView)(0)
        Assert.Equal("LA01", first(0))
        Assert.Equal("Alternate 1", first(1))
        Assert.Equal(6001.0, first(2))
        Assert.Equal(3.0, first(3))
        Assert.Equal(80, grid.Columns(0).Width)
        Assert.Equal(200, grid.Columns(1).Width)
        Assert.Equal(120, grid.Columns(2).Width)
        Assert.Equal("Rw Len (ft)" & vbCrLf & "(if gray not know)", grid.Columns(2).HeaderText)
    End Sub

    <Fact>
    Sub AnUnencryptedDatabaseIsReadAndEncryptedNotWiped()
        NewDataFolder()
        AptDat.Write(Form3.Nrec)
        Dim plain = IO.File.ReadAllText("apt.dat")
        Dim f = Form3
        apt_decripta()
        leggi_apt()
        apt_cripta()
        apt_decripta()
        Assert.Equal(plain, IO.File.ReadAllText("apt.dat"))
        Assert.Equal("LIRF", f.AptTab1(0).cod)
    End Sub

    <Fact>
    Sub UnknownRunwayIsGrayAndUnknownIcaoIsReported()
        Dim f = Search("LIRF")
        Dim colors As New List(Of Color)
        ' The handler is attached before FormattedValue is read, because each read raises
        ' CellFormatting once; colors(0) belongs to row 0 and colors(1) to row 11, which is LA12
        ' with runway 0.
        AddHandler f.DataGridView1.CellFormatting, Sub(s, e) colors.Add(e.CellStyle.ForeColor)
        Dim known = f.DataGridView1.Rows(0).Cells(2).FormattedValue
        Dim unknown = f.DataGridView1.Rows(11).Cells(2).FormattedValue
        Assert.NotEqual(Color.Gray, colors(0))
        Assert.Equal(Color.Gray, colors(1))

        f.txtIcaoArr.Text = "ZZZZ"
        Clicca(f.Button1)
        Assert.Equal("ICAO not present in DB", f.txtOutput.Text)
    End Sub

    <Fact>
    Sub LinkOpensTheAirlineSite()
        ' The handler is called directly with no event arguments, and the test checks the last
        ' address it handed to the shell.
        CallPrivate(Form3, "LinkLabel1_LinkClicked", Form3.LinkLabel1, Nothing)
        Assert.Equal("https://www.virtualairline.example/", ShellApplication.Opened.Last())
    End Sub
End Class
