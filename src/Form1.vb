' Declares the controls of the main window as WithEvents fields, so any handler method bound with
' a Handles clause receives their events, and builds the window in its constructor. The controls
' include a serial-port ActiveX control, numbered text boxes, list views, a menu, a timer, a
' status bar, and print and save dialogs. Two helper forms are created as fields before the
' constructor body runs. The constructor then takes a text box from one and a button from the
' other into this form's own fields, so events from those borrowed controls reach this form's
' handlers. A resource manager and a few strings hold state shared by the rest of the class, and
' Dispose releases the components container together with the base form.
Imports System.Threading
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Microsoft.Win32.Registry
Imports Microsoft.VisualBasic
Imports System.Web.Mail
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Held WithEvents, so any method of this class declared with Handles RS232 and an event name
    ''' is wired to the serial control automatically. Assigning another object to this field moves
    ''' those handlers to the new object.
    ''' </summary>
    Friend WithEvents RS232 As AxMSCommLib.AxMSComm
    Friend WithEvents P15 As System.Windows.Forms.TextBox
    Friend WithEvents P16 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents P17 As System.Windows.Forms.TextBox
    Friend WithEvents P18 As System.Windows.Forms.TextBox
    Friend WithEvents P19 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents P20 As System.Windows.Forms.TextBox
    Friend WithEvents P21 As System.Windows.Forms.TextBox
    Friend WithEvents P22 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents P1 As System.Windows.Forms.TextBox
    Friend WithEvents P2 As System.Windows.Forms.TextBox
    Friend WithEvents P11 As System.Windows.Forms.TextBox
    Friend WithEvents P3 As System.Windows.Forms.TextBox
    Friend WithEvents P4 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents P10 As System.Windows.Forms.TextBox
    Friend WithEvents P5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declared Private rather than Friend. The constructor points it at the text box owned by the
    ''' Form4 instance, so from that point handlers on Terminal react to a control that lives on the
    ''' other form.
    ''' </summary>
    Private WithEvents Terminal As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like Terminal, the constructor reassigns this field, here to the Form2 instance's Button1,
    ''' so its handlers fire for clicks on that form.
    ''' </summary>
    Private WithEvents PINbut As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents CancellaSMS As System.Windows.Forms.Button
    Friend WithEvents P12 As System.Windows.Forms.TextBox
    Friend WithEvents Caratteri As System.Windows.Forms.TextBox
    Friend WithEvents Centro As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents P6 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Status3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Status2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Status1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Salva_Mod As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Reset As System.Windows.Forms.Button
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Posizione As System.Windows.Forms.ComboBox
    Friend WithEvents Numero As System.Windows.Forms.TextBox
    Friend WithEvents Messaggio As System.Windows.Forms.TextBox
    Friend WithEvents MenuPrincipale As System.Windows.Forms.MainMenu
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Connetti As System.Windows.Forms.MenuItem
    Friend WithEvents P13 As System.Windows.Forms.TextBox
    Friend WithEvents COPS As System.Windows.Forms.TextBox
    Friend WithEvents CREG As System.Windows.Forms.TextBox
    Friend WithEvents P9 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents CSButton As System.Windows.Forms.Button
    Friend WithEvents CSCA As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Data As System.Windows.Forms.TextBox
    Friend WithEvents PS1 As System.Windows.Forms.TextBox
    Friend WithEvents Datalog As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents Gest As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents X2 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents base As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents P8 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents P14 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents exp1 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents X1 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents P7 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents exp2 As System.Windows.Forms.GroupBox
    Friend WithEvents Importa As System.Windows.Forms.Button
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents Info As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Loggato As System.Windows.Forms.TextBox

#Region " Personal Variables Declarations "

    ''' <summary>
    ''' The field initializer runs right after MyBase.New and before the rest of the constructor
    ''' body. The instance therefore already exists when New reads Form2.Button1, and each Form1
    ''' gets its own Form2, separate from any default instance.
    ''' </summary>
    Dim Form2 As Progetto1.Form2 = New Progetto1.Form2
    ''' <summary>
    ''' Created at the same point as Form2, so Form4.Terminal is available when the constructor
    ''' assigns it to this form's Terminal field.
    ''' </summary>
    Dim Form4 As Progetto1.Form4 = New Progetto1.Form4
    Dim BallonTip As Progetto1.BallonTip = New Progetto1.BallonTip
    ''' <summary>
    ''' Strings are looked up under the base name Progetto1.Italiano, in the assembly that
    ''' GetCallingAssembly reports while this initializer runs. GetString returns Nothing for a key
    ''' that is absent from a resource set that was found.
    ''' </summary>
    Dim Msg As System.Resources.ResourceManager = New System.Resources.ResourceManager("Progetto1.Italiano", System.Reflection.Assembly.GetCallingAssembly)
    ''' <summary>
    ''' Declared with one Dim, so all five are String and stay Nothing until other code in the class
    ''' assigns them.
    ''' </summary>
    Dim Segnale, Gestore, Firmware, IMEI, Produttore As String 'Per il cellulare attivo
    ''' <summary>
    ''' Starts at 50 for every new instance. It is an ordinary mutable field, so any change persists
    ''' for later reads in the same form.
    ''' </summary>
    Dim Passi As Integer = 50

#End Region

    ''' <summary>
    ''' Container for non-visual components. It remains Nothing unless something assigns it, and
    ''' Dispose checks for that.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' The order of steps here matters. The borrowed Terminal and PINbut references are taken
    ''' first, then visual styles are enabled and pending window messages are processed, and only
    ''' then does InitializeComponent build this form's controls.
    ''' </summary>
    Sub New()

        MyBase.New()
        ' Assigning a WithEvents field detaches its handlers from the previous object and attaches
        ' them to the new one. The field was Nothing before this line, so the assignment only
        ' attaches this class's Terminal handlers to Form4's text box.
        Terminal = Form4.Terminal
        ' The same WithEvents rewiring as the line above: PINbut handlers in this class now listen
        ' to Button1 on the Form2 instance.
        PINbut = Form2.Button1
        ' Visual styles apply only to controls created after this call, which is why it comes
        ' before InitializeComponent.
        Application.EnableVisualStyles()
        ' Processes every Windows message currently queued before the controls are built, so the
        ' UI thread is not left with pending work during construction.
        Application.DoEvents()
        InitializeComponent()

    End Sub


    'Dispose esegue la pulizia finale dopo che è stato chiamato Shutdown nella modalità Windows Form.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose call and False when the finalizer runs.
        ' Managed components are released only in the first case, because during finalization they
        ' may already have been collected.
        If disposing Then
            If Not (components Is Nothing) Then
                ' Disposing the container also disposes each component that was added to it.
                components.Dispose()
            End If
        End If
        ' Called on both paths, so the base Form always gets to release its window handle and its
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
