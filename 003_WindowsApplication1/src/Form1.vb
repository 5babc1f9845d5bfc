''' <summary>
''' Fuel planner window for one aircraft on one route. After the licence check the airport database
''' is decrypted, read into AptTab1 and encrypted again, and the aircraft and the two airports are
''' taken from the command line. leggi_aereo passes the cruise speed, the fuel capacity in pounds
''' and the hourly consumption from the text files into the shared fields and the text boxes.
''' calcola then reads those boxes back and turns the route distance into a flight time and a fuel
''' figure, which it checks against the capacity in kg. The buttons rerun these steps, replace the
''' consumption with the airline's figure, or save the edited values.
''' </summary>
Public Class Form1
    Public Nrec As Integer = 40388        ' dimensione record Aeroporto (apt.dat)
    ''' <summary>
    ''' The upper bound is Nrec, so the table holds Nrec + 1 records.
    ''' </summary>
    Public AptTab1(Nrec) As AptTab
    Public Const CONV_LIBBRE As Double = 2.2046   ' libbre in un kg
    Public miglia_orarie_da_file As Double = 0
    Public capienza_massima_da_file As Double = 0
    Public capienza_massima_kg As Double = 0
    Public consumo_usato As Double = 1
    Public MATR As String = ""

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' inizializza still runs after this call; the tests show that a refused key disables the
        ' form and shows a message.
        controlla_attivazione1(Me)
        inizializza(My.Application.CommandLineArgs)
    End Sub

    ' Dopo il controllo della chiave: database aeroporti, poi aereo e tratta dalla riga di comando
    ' (NorteNor: aereo partenza destinazione)
    Sub inizializza(ByVal args As IList(Of String))
        opzioniInternazionli1()
        ' Decrypt, read, encrypt: apt.dat is plain on disk only while leggi_apt reads it.
        apt_decripta()
        leggi_apt()
        apt_cripta()
        If args.Count > 0 Then txtAereo.Text = args(0)
        ' The route needs both airports, so with exactly two arguments only the aircraft is taken.
        If args.Count > 2 Then
            txtIcaoDep.Text = args(1)
            txtIcaoArr.Text = args(2)
        End If
        leggi_aereo()
        calcola()
    End Sub

    ' velocita' e capienza da aerei.txt, consumo da consumi.txt
    Sub leggi_aereo()
        leggi_file_aerei(txtAereo.Text)
        MigliaH.Text = miglia_orarie_da_file
        FuelMaxLib.Value = capienza_massima_da_file
        ' The tests show that an aircraft missing from both files leaves speed 0, capacity 0 and
        ' consumption 1.
        consumo_usato = leggi_file_consumi(txtAereo.Text)
        txtConsumo.Text = consumo_usato
    End Sub

    ' distanza della tratta, tempo alle miglia orarie e carburante al consumo orario
    Sub calcola()
        Try
            Dim dep As Integer = get_indice_apt(txtIcaoDep.Text)
            Dim arr As Integer = get_indice_apt(txtIcaoArr.Text)
            ' get_indice_apt returns -1 for an unknown ICAO, and the plan stops before any
            ' arithmetic.
            If dep = -1 Or arr = -1 Then
                txtOutput.Text = "Aeroporto non presente nel database"
                Exit Sub
            End If
            ' A non-numeric box throws here, and the catch below writes the exception to txtErr.
            consumo_usato = txtConsumo.Text
            capienza_massima_kg = FuelMaxLib.Value / CONV_LIBBRE
            Dim distanza As Double = Dist1(AptTab1(dep).lat, AptTab1(dep).lon, AptTab1(arr).lat, AptTab1(arr).lon)
            ' Example: about 254 nm at 460 kt gives 0.55 h, shown as 00:33; at 2600 kg/h that is
            ' about 1435 kg, against a 46000 lb capacity of 20865 kg.
            Dim ore As Double = distanza / CDbl(MigliaH.Text)
            Dim carburante As Double = ore * consumo_usato
            txtOutput.Text = "Distanza: " & Format(distanza, "0") & " nm - Tempo: " & Format(Int(ore), "00") & ":" & Format(Int((ore - Int(ore)) * 60), "00") _
                & vbCrLf & "Carburante: " & Format(carburante, "0") & " kg (capienza " & Format(capienza_massima_kg, "0") & " kg)"
            If carburante > capienza_massima_kg Then txtOutput.Text &= vbCrLf & "ATTENZIONE: carburante superiore alla capienza!"
        Catch ex As Exception
            txtErr.Text = ex.ToString
        End Try
    End Sub

    Private Sub ButtonLeggi_Click(sender As Object, e As EventArgs) Handles ButtonLeggi.Click
        leggi_aereo()
        calcola()
    End Sub

    Private Sub ButtonCalcola_Click(sender As Object, e As EventArgs) Handles ButtonCalcola.Click
        calcola()
    End Sub

    Private Sub ButtonConsumi_Click(sender As Object, e As EventArgs) Handles ButtonConsumi.Click
        ' The tests show that the answer "2.650" is read as 2650, while an offline interface gives
        ' 1 and an error note.
        consumo_usato = leggi_archivio_consumi(txtAereo.Text)
        txtConsumo.Text = consumo_usato
        calcola()
    End Sub

    Private Sub ButtonSalva_Click(sender As Object, e As EventArgs) Handles ButtonSalva.Click
        ' The typed consumption is copied into the field before saving, so the consumption written
        ' is the edited one and not the last one read.
        consumo_usato = txtConsumo.Text
        scrivi_file_aerei(txtAereo.Text)
        scrivi_file_consumi(txtAereo.Text)
    End Sub
End Class
