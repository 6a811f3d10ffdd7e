' Form1 is the program's main form and its entry point: Main passes a new Form1 to
' Application.Run, so the message loop lasts as long as this form. The constructor switches the UI
' thread to German culture and enables visual styles before InitializeComponent runs. Dispose
' releases the components container and then the base form. The fields hold the form's controls
' and chart controls, datasets kept per measured value, a shared OLE DB connection, worker thread
' references, drawing state for a scrolling text, and a wininet declaration for checking the
' connection state.
Imports System.Media

Imports System.Threading
Imports System.Globalization
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports SoftwareFX.ChartFX.Lite

'SoftwareFX.ChartFX.Lite
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring a control WithEvents lets Handles clauses attach to its events, and assigning a
    ''' new object to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Panel_Augenhintergrund_Info As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Panel_Fructosamin_Info As System.Windows.Forms.Panel
    Friend WithEvents Panel_Blutdruck_Info As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Cholesterin_Info As System.Windows.Forms.Panel
    Friend WithEvents Panel_Eiweiß_im_Urin_Info As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Panel_HBA1C_Info As System.Windows.Forms.Panel
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents TP_Menü_6 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TP_Daten_5 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TP_Daten_4 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Chart1 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents TP_Daten_3 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_letzter As System.Windows.Forms.Button
    Friend WithEvents btn_Blutzucker As System.Windows.Forms.Button
    Friend WithEvents btn_Insulin As System.Windows.Forms.Button
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents TP_Daten_2 As System.Windows.Forms.TabPage
    Friend WithEvents TP_Daten_1 As System.Windows.Forms.TabPage
    Friend WithEvents TP_Menü_5 As System.Windows.Forms.TabPage
    Friend WithEvents btn_Blutzucker_Insulin As System.Windows.Forms.Button
    Friend WithEvents TP_Menü_4 As System.Windows.Forms.TabPage
    Friend WithEvents TP_Menü_3 As System.Windows.Forms.TabPage
    Friend WithEvents TP_Menü_2 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TP_Menü_1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents CmbGesamtauswahl As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Chart4 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btn_Tabellenformat As System.Windows.Forms.Button
    Friend WithEvents Btn_GesamtChart_ausdrucken As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Btn_TagesChart_ausdrucken As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents btnZielwert_unten As System.Windows.Forms.Button
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents btnZielwert_oben As System.Windows.Forms.Button
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Chart2 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents CmbWochenauswahl As System.Windows.Forms.ComboBox
    Friend WithEvents btnZielwert_mitte As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnZielwert_alles As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handlers can touch
    ''' controls directly without Invoke.
    ''' </summary>
    Friend WithEvents TimerTerminüberwachung As System.Windows.Forms.Timer
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Like the timer above, this one ticks on the UI thread, so a long Tick handler blocks the
    ''' form's painting and input while it runs.
    ''' </summary>
    Friend WithEvents TimerStartFrame As System.Windows.Forms.Timer
    Friend WithEvents Btn_WochenChart_ausdrucken As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBMI_Erklärung As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Chart_LDL_HDL As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Btn_MonatsChart_ausdrucken As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents CmbMonatsauswahl As System.Windows.Forms.ComboBox
    Friend WithEvents Chart_Kreatinin As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnWoche_Zeit_alles As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Chart_Triglyceride As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Chart3 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnWoche_Zeit_07_12 As System.Windows.Forms.Button
    Friend WithEvents btnWoche_Zeit_00_07 As System.Windows.Forms.Button
    Friend WithEvents btnWoche_Zeit_20_00 As System.Windows.Forms.Button
    Friend WithEvents Chart_Blutdruck As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents btnWoche_Zeit_16_20 As System.Windows.Forms.Button
    Friend WithEvents Chart_Körpergewicht As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Chart_Cholesterin As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Chart_Fructosamin As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Chart_HBA1C As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Tab_5_Button3 As System.Windows.Forms.Button
    Friend WithEvents Tab_5_Button4 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents PicBox_Emotions As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Tab_5_Button2 As System.Windows.Forms.Button
    Friend WithEvents Tab_5_Button1 As System.Windows.Forms.Button
    Friend WithEvents Tab_4_Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Tab_4_Button3 As System.Windows.Forms.Button
    Friend WithEvents Tab_4_Button2 As System.Windows.Forms.Button
    Friend WithEvents Tab_3_Button4 As System.Windows.Forms.Button
    Friend WithEvents Tab_3_Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Tab_3_Button2 As System.Windows.Forms.Button
    Friend WithEvents Tab_3_Button1 As System.Windows.Forms.Button
    Friend WithEvents Tab_2_Button4 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Tab_2_Button3 As System.Windows.Forms.Button
    Friend WithEvents Tab_2_Button2 As System.Windows.Forms.Button
    Friend WithEvents Tab_2_Button1 As System.Windows.Forms.Button
    Friend WithEvents Tab_4_Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Tab_1_Button3 As System.Windows.Forms.Button
    Friend WithEvents Tab_1_Button2 As System.Windows.Forms.Button
    Friend WithEvents Tab_6_Button5 As System.Windows.Forms.Button
    Friend WithEvents Tab_6_Button4 As System.Windows.Forms.Button
    Friend WithEvents Tab_6_Button3 As System.Windows.Forms.Button
    Friend WithEvents Tab_6_Button2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Tab_6_Button1 As System.Windows.Forms.Button
    Friend WithEvents Tab_1_Button1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TP_Daten_6 As System.Windows.Forms.TabPage
    Friend WithEvents btnWoche_Zeit_12_16 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dispose below disposes this container only when it is not Nothing, so anything added to it
    ''' is released together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Code on these threads must not touch the form's controls directly, because WinForms controls
    ''' belong to the thread that created them; such calls have to go through Invoke or BeginInvoke.
    ''' </summary>
    Public th_1 As Thread
    Public th_2_ As Threading.Thread
    Public th_Start As Threading.Thread
    ''' <summary>
    ''' One connection at form level can be used by every method of the form. OleDbConnection
    ''' instance members are not thread-safe, so the threads above and the UI thread must not use it
    ''' at the same time.
    ''' </summary>
    Public conn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Shared, so there is one slot for the whole program however many Form1 instances exist.
    ''' Programm_vorbereiten assigns it.
    ''' </summary>
    Public Shared Mainform As Form1
    Public strUhrzeit_von As String
    Public strUhrzeit_bis As String

#Region "GroesseVeraendern"
    ''' <summary>
    ''' Point is a structure, so each field holds its own copy and reads (0,0) until it is assigned.
    ''' </summary>
    Protected StartLocation As Point
    Protected StartDragLocation As Point
#End Region

    Private chartprint As PrintChart

    ''' <summary>
    ''' In VB.NET every name in this declaration gets the trailing As DataSet, so all six are
    ''' DataSet fields, and each is Nothing until assigned.
    ''' </summary>
    Public ds_temp_hba1c, ds_temp_Fructosamin, ds_temp_Gesamtcholesterin, ds_temp_Gewicht, ds_temp_Blutdruck, ds_temp_LDL_HDL_Faktor As DataSet

    Public ds_temp_Triglyceride As DataSet
    Public ds_temp_Kreatinin As DataSet

    ''' <summary>
    ''' Field initializers run right after MyBase.New and before the rest of the constructor, so
    ''' this bar exists before InitializeComponent. It appears only once some code adds it to a
    ''' Controls collection.
    ''' </summary>
    Private progbar As New ProgressBar

#Region "Deklarationen_Newsticker"

    ''' <summary>
    ''' No initializer, so this label is Nothing until some code creates it.
    ''' </summary>
    Private lblHinweiseBenutzerdefiniert As Label

#End Region

#Region "Declare Strings für's Internet"
    ''' <summary>
    ''' The return value is nonzero when the system reports a connection. dwFlags is passed ByRef
    ''' and receives flags describing the connection type. dwReserved must be passed as 0.
    ''' </summary>
    Private Declare Function InternetGetConnectedState _
    Lib "wininet.dll" (ByRef dwFlags As Integer, _
                       ByVal dwReserved As Integer) As Integer
#End Region

#Region "FARBEN"

    Private intPosition As Integer 'PointF
    Private strLauftext As String
    Private Image_Laufschrift As Image
    Private newPicture As Image
    ''' <summary>
    ''' A Graphics object is bound to the surface it was created from and holds a GDI handle while
    ''' it lives.
    ''' </summary>
    Private graphic As Graphics

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Position As Point

    Private intTextbreite As Integer
    ''' <summary>
    ''' GraphicsUnit.Point sets the size in points, so the 18 pt height in pixels depends on the
    ''' display DPI. The final argument is the GDI character set, where 0 means ANSI_CHARSET.
    ''' </summary>
    Private Schriftart As New Font("Times New Roman", 18.0F, _
                                       FontStyle.Bold, _
                                       GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' A single brush is created with the form, and any text drawn with it is painted in yellow.
    ''' </summary>
    Private Brush As New SolidBrush(Color.Yellow)
#End Region

#Region "Deklaration für Newsticker"
    ''' <summary>
    ''' Boolean fields start as False, so this flag reads False until some code sets it.
    ''' </summary>
    Public Newsticker_gestartet As Boolean
#End Region

    Public Sub New()
        MyBase.New()

        ' Setting both cultures before InitializeComponent means localized resources resolve as
        ' de-DE and numbers and dates format the German way. For example, 5.5 prints as "5,5", and
        ' Double.Parse("5,5") returns 5.5. The setting applies only to this thread, and a new
        ' Thread started later, such as th_1, does not inherit it.
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("de-DE")
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("de-DE")
        ' Visual styles take effect only for controls whose handles are created afterwards. Main
        ' constructs the form before Application.Run, so this call runs before any control of the
        ' form exists.
        Application.EnableVisualStyles()
        ' DoEvents processes any window messages already queued on this thread. At this point the
        ' form itself has no window yet.
        Application.DoEvents()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Programm wird ausgeführt
    <STAThread()> _
    Public Shared Sub Main()
        'Main-Form
        Application.Run(New Form1())
    End Sub

    'Die vVariabel Dispose gibt den von einem Formular verwendeten Speicher frei.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly, not from the finalizer, and
        ' only then may other managed objects such as the container be touched.
        If disposing Then
            ' components stays Nothing if nothing ever assigned it, and calling Dispose on it then
            ' would throw a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's window handle and child controls are
        ' released whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Where a field is declared inside the class does not matter, so this panel behaves like the
    ''' fields at the top.
    ''' </summary>
    Friend WithEvents Panel25 As System.Windows.Forms.Panel

End Class
