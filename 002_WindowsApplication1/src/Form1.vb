' Declares the state and controls of the main form. Public fields hold DateTime, Double, Integer,
' Short, String and Boolean values that any code holding the form can read and write, with no
' validation or locking around them. The WithEvents fields hold the designer-created controls,
' menu items and timers, so event handlers can bind to them with Handles clauses. A user32 import
' exposes GetAsyncKeyState for polling the keyboard. Several fields are declared without an As
' clause, which makes them Object and late bound, so they compile only with Option Strict Off.
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading.WaitHandle
Imports NorteNorLIB
Imports Microsoft.VisualBasic.FileIO
Imports Crypto
Imports FSUIPC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form


    Public RELEASE As String   '2.0.*  ssaaaagg= 0909 2012 02=venerdi
    Public DEVVERSION As String
    Public DIST_APT As Integer
    Public ACCESS As String
    Public VERSIONE As String
    ''' <summary>
    ''' A comma list followed by one As clause gives every name that type, so RADAR and PANEL are
    ''' both Boolean; the grouped DateTime, Double, Integer and Short declarations below work the
    ''' same way.
    ''' </summary>
    Public RADAR, PANEL As Boolean
    Public ECONOMIC As Boolean
    Public chiusura_immediata As Boolean
    ''' <summary>
    ''' Double fields start at 0 and DateTime fields at DateTime.MinValue, so reading one before it
    ''' is assigned gives that default rather than an error.
    ''' </summary>
    Public LI_touchDownRate As Double
    Public LI_OraAfs, LI_OraApc As DateTime
    Public LI_TotalFuelStop As Double
    ''' <summary>
    ''' Dim at class level declares a Private field, unlike the Public fields around it.
    ''' </summary>
    Dim tmp As String
    Public status_linea, status_fs As Short
    ''' <summary>
    ''' With no As clause the type is Object; conversions and member calls on it are resolved at run
    ''' time, so a wrong type fails only when that line executes.
    ''' </summary>
    Public status_message_error_fs
    ''' <summary>
    ''' Both names lack an As clause, so each one is Object, not just the last.
    ''' </summary>
    Public menuAttivo, menuUsato
    Public Controllo_Orario As Boolean
    Public i As FSinterface
    Private msg1
    'variabili volo
    Public VoloInCorso As Boolean
    Public StatusVolo As Short
    Public VoloSconnesso As Boolean
    ''' <summary>
    ''' All nine names are DateTime and start at DateTime.MinValue; subtracting an unassigned one
    ''' from an assigned one yields a TimeSpan of many centuries instead of throwing.
    ''' </summary>
    Public OraLfs, OraLpc, OraDfs, OraDpc, OraAfs, OraApc, OraCfs, OraCpc, OraTT As DateTime
    Public DataReport As String
    Public DiffUtcFs, DiffUtcFs_tmp As Integer
    Public UtcJump
    Public TotalFuelStart, TotalFuelStop, TotalFuelImbarcato As Double
    ''' <summary>
    ''' One declaration makes all seven names Double.
    ''' </summary>
    Public MultaDanniCarrello, MultaUscitaPista, Multa1000ft, MultaStallo, MultaCarburante, MultaDiscesa, MultaPilota As Double
    Public PatchUscitaPistaDep, PatchUscitaPistaArr
    Public MultaPax As Double
    Public PuntiPax As Integer
    Public ConsumoMedioAereo
    Public BlockIni
    Public Transponder, LandingLight, Beacon, Pitot
    Public PuntiTransponder
    Public PuntiLight
    Public collegamento_LL
    ''' <summary>
    ''' An explicit As Object behaves the same as the untyped fields elsewhere in the class.
    ''' </summary>
    Public CHK_mainfase, CHK_fase, CHK_sottofase As Object
    ''' <summary>
    ''' These are Integer; with Option Strict Off a Double assigned to them is rounded to nearest
    ''' with ties to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public PuntiTouch, PuntiOverspeed, PuntiDiscesa, PuntiMulta, PuntiExtra As Integer
    ''' <summary>
    ''' Short holds -32768 to 32767; converting a value outside that range into it throws
    ''' OverflowException unless overflow checks are turned off for the project.
    ''' </summary>
    Public tipo_suolo As Short
    Public tmp_carburante, sw_carburante
    Public fuel_prevent, TotalFuelAlPitStop As Double
    Public AircraftFS As String
    Public MaxPax, TotPax, Sovraprezzo, TAS As Integer
    Public touchDownRate, latP, lonP, latA, lonA, latT, lonT As Double
    Public ContatoreOverspeed As Integer
    Public AvvisoFreni As Boolean
    Public ScalettaVociHostess As Integer
    ''' <summary>
    ''' Same Short range applies, so a value above 32767 assigned here throws OverflowException
    ''' rather than wrapping.
    ''' </summary>
    Public dist_arr As Short
    Public LANG_VociHostess
    Public flag_voci_hostess
    Public MAIL_CRIP
    ''' <summary>
    ''' These counters are Strings, so ordering comparisons between them are by text, where "10"
    ''' sorts before "9"; equality tests are unaffected.
    ''' </summary>
    Public num_mail, num_mail_old, num_news, num_news_old As String
    Public TouchAndGO As Boolean
    'moduli sospesi
    Public prop4pax, prop2pax
    Public OrePilota As Integer
    Public Alternato
    Public RealTouch As Double
    ''' <summary>
    ''' Long holds 64-bit values, so large differences fit here that would overflow an Integer.
    ''' </summary>
    Public daystoend, voli_pending1 As Long
    ''' <summary>
    ''' Nothing until assigned, so any member call on it before then throws NullReferenceException.
    ''' </summary>
    Private Crypto As Simple3Des

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods use Handles clauses; assigning a new control to one of these
    ''' fields detaches the handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabelNote As System.Windows.Forms.Label
    ''' <summary>
    ''' A Forms Timer raises Tick on the UI thread through the message loop, so its handlers may
    ''' touch controls directly without Invoke, and no Tick runs while another UI event is being
    ''' handled.
    ''' </summary>
    Friend WithEvents TimerVolo1 As System.Windows.Forms.Timer
    Friend WithEvents LabelRadar As System.Windows.Forms.Label
    Friend WithEvents LabelFS As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OpzioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSysTray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelErr As System.Windows.Forms.Label
    Friend WithEvents OperazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostaDataCorrenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostaOrarioCorrenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostaDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriLogErroriSystemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriLogErroriFSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AzzeraLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TimerVolo0 to TimerVolo4 each have their own Interval and Enabled state; since all share the
    ''' UI thread, a slow Tick handler delays the others instead of running beside them.
    ''' </summary>
    Friend WithEvents TimerVolo0 As System.Windows.Forms.Timer
    Friend WithEvents TimerVolo2 As System.Windows.Forms.Timer
    Friend WithEvents TimerVolo3 As System.Windows.Forms.Timer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents TimerVolo4 As System.Windows.Forms.Timer
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' WebBrowser controls need the form to run on a single-threaded apartment thread; creating the
    ''' form on an MTA thread throws when the control is created.
    ''' </summary>
    Friend WithEvents WebBrowser3 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabRouteFinder As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents LabelTmp As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents LabelReport As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtReport As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents txtNomeAereo As System.Windows.Forms.TextBox
    Friend WithEvents txtAereo As System.Windows.Forms.TextBox
    Friend WithEvents txtRotta As System.Windows.Forms.TextBox
    Friend WithEvents txtFL As System.Windows.Forms.TextBox
    Friend WithEvents txtMatr As System.Windows.Forms.TextBox
    Friend WithEvents txtCodVolo As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeAlt As System.Windows.Forms.TextBox
    Friend WithEvents txtIcaoAlt As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeArr As System.Windows.Forms.TextBox
    Friend WithEvents txtIcaoArr As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeDep As System.Windows.Forms.TextBox
    Friend WithEvents txtIcaoDep As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents comboOnLine As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the name this field is the TabControl itself, and the TabPage fields above are its
    ''' pages.
    ''' </summary>
    Friend WithEvents TabFlightPlan As System.Windows.Forms.TabControl
    Friend WithEvents menuAutosave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerAutosave As System.Windows.Forms.Timer
    Friend WithEvents chkCargo As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents menuSincronia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkCodVolo As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelPanel As System.Windows.Forms.Label
    Friend WithEvents LabelVER As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonForzaStopLog As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser4 As System.Windows.Forms.WebBrowser
    Friend WithEvents TimerAss As System.Windows.Forms.Timer
    Friend WithEvents LabelAssN0 As System.Windows.Forms.Label
    Friend WithEvents LabelAssN As System.Windows.Forms.Label
    Friend WithEvents LabelAss2 As System.Windows.Forms.Label
    Friend WithEvents LabelAss1 As System.Windows.Forms.Label
    Friend WithEvents LabelAss0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Although the name begins with txt, this is a Label, so it has no ReadOnly property or
    ''' TextChanged typing by the user.
    ''' </summary>
    Friend WithEvents txtAirType As System.Windows.Forms.Label
    Friend WithEvents LabelCodGeneric As System.Windows.Forms.Label
    Friend WithEvents Labelpat2 As System.Windows.Forms.Label
    Friend WithEvents Labelpat1 As System.Windows.Forms.Label
    Friend WithEvents LabelPaxWarning As System.Windows.Forms.Label
    Friend WithEvents LabelPax As System.Windows.Forms.Label
    Friend WithEvents LabelConsumo As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown exposes Value as Decimal and keeps it within Minimum and Maximum; setting
    ''' Value outside that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents Block As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelBlock As System.Windows.Forms.Label
    ''' <summary>
    ''' Also a Label despite the txt prefix.
    ''' </summary>
    Friend WithEvents txtTmp As System.Windows.Forms.Label
    Friend WithEvents MenuScollegaLL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerCHK As System.Windows.Forms.Timer
    Friend WithEvents TimerCHKrepeat As System.Windows.Forms.Timer
    Friend WithEvents TimerCHKtasto As System.Windows.Forms.Timer
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents MenuVociHostess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelQNH As System.Windows.Forms.Label
    Friend WithEvents MenuVociHostessENG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser6 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser5 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents LabelMail As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents LabelNews As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents LabelInter As System.Windows.Forms.Label
    Friend WithEvents LabelInter1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelInter2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelTouchAndGo As System.Windows.Forms.Label
    Friend WithEvents ATTIVATouchAndGoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBeaconParkBreak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelGrado As System.Windows.Forms.Label
    Friend WithEvents LabelAssN01 As System.Windows.Forms.Label
    Friend WithEvents LabelAssN1 As System.Windows.Forms.Label
    Friend WithEvents LabelAssN02 As System.Windows.Forms.Label
    Friend WithEvents LabelAssN2 As System.Windows.Forms.Label
    Friend WithEvents LabelGG1 As System.Windows.Forms.Label
    Friend WithEvents LabelGG As System.Windows.Forms.Label
    Friend WithEvents LabelTemp As System.Windows.Forms.Label

    ''' <summary>
    ''' Returns a Short whose high bit is set while the key is down anywhere in the system, not only
    ''' when this form has focus; that state reads as a negative value such as -32768 for
    ''' &amp;H8000, so test it with &lt; 0 or And &amp;H8000. The Keys value is passed as its
    ''' integer code, so combined values such as Keys.Control Or Keys.A carry modifier bits above
    ''' the low 16 and are not a single virtual-key code; use ControlKey, ShiftKey or Menu for the
    ''' modifiers themselves.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetAsyncKeyState")>
    Private Shared Function GetAsyncKeyState(ByVal vkey As System.Windows.Forms.Keys) As Short
    End Function
End Class
