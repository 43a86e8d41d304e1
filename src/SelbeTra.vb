Imports System
Imports System.Data
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Steema.TeeChart
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form
    Dim strPriemPoslSoobchenieKline As String
    ''' <summary>
    ''' UInteger is unsigned, and VB checks integer arithmetic by default. A subtraction that would
    ''' go below zero therefore throws an OverflowException instead of wrapping, for example 0UI -
    ''' 1UI. The same holds for every UInteger field that follows.
    ''' </summary>
    Dim NomerPriboraProduction As UInteger
    Dim NomerPribora As UInteger
    Dim TipPribora As UInteger
    Dim VerHard As UInteger
    Dim VerLoader As UInteger
    Dim VerFirm As UInteger
    Dim VerProt As UInteger
    Dim VerConfig As UInteger
    ''' <summary>
    ''' Both DataTable fields start as Nothing and hold no table until code creates or assigns one,
    ''' so reading their rows or columns before that fails.
    ''' </summary>
    Dim DTPod As DataTable
    Dim DTObr As DataTable
    ''' <summary>
    ''' Decimal keeps base-10 values exactly, so repeated sums stay exact: adding 0.1 and 0.2 gives
    ''' exactly 0.3, which Single or Double would not. This applies to each Decimal sum and time
    ''' field here.
    ''' </summary>
    Dim dSummPod As Decimal
    Dim dSummObr As Decimal
    Dim dSummDif As Decimal
    Dim dWorkFullTime As Decimal
    Dim dSummPodTime As Decimal
    Dim dSummObrTime As Decimal
    Dim dSummDifTime As Decimal
    ''' <summary>
    ''' Being UInteger, iX cannot go negative, so stepping it down past zero throws under checked
    ''' arithmetic.
    ''' </summary>
    Dim iX As UInteger
    ''' <summary>
    ''' Single is binary floating point with about seven significant digits, so a value such as 0.1
    ''' is stored only approximately, unlike the Decimal fields above.
    ''' </summary>
    Dim sNomKoeffKorrZnach As Single
    ''' <summary>
    ''' In the Windows Forms designer pattern, this container collects the form's non-visual
    ''' components so they can be disposed together with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to a control's events with Handles clauses. Assigning a new
    ''' object to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lbModel As System.Windows.Forms.Label
    Friend WithEvents lbSerNom As System.Windows.Forms.Label
    Friend WithEvents lbVerHard As System.Windows.Forms.Label
    Friend WithEvents lbVerFirm As System.Windows.Forms.Label
    Friend WithEvents lbDataKalibr As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler may update controls
    ''' directly, but a slow handler freezes the form until it returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' SerialPort raises DataReceived on a thread-pool thread, not the UI thread. A handler that
    ''' updates the labels, grids or status strip of this form must go through Invoke or
    ''' BeginInvoke.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents НастройкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCOMPort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each ComboBox reports SelectedIndex -1 and SelectedItem Nothing while no entry is chosen, so
    ''' code reading these settings has to allow for that case.
    ''' </summary>
    Friend WithEvents cbKoeffPodNom As System.Windows.Forms.ComboBox
    Friend WithEvents cbKoeffPodPeregr As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cbKoeffPodXX As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbDifPeregryz As System.Windows.Forms.ComboBox
    Friend WithEvents cbDifNakr As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbDifXX As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cbObrXX As System.Windows.Forms.ComboBox
    Friend WithEvents cbObrPeregryz As System.Windows.Forms.ComboBox
    Friend WithEvents cbObrNakr As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbPodXX As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbPodNakr As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbPodPeregryz As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cbKoeffObrNom As System.Windows.Forms.ComboBox
    Friend WithEvents cbKoeffObrPeregr As System.Windows.Forms.ComboBox
    Friend WithEvents cbKoeffObrXX As System.Windows.Forms.ComboBox
    Friend WithEvents cbKoeffDifNom As System.Windows.Forms.ComboBox
    Friend WithEvents cbKoeffDifPeregr As System.Windows.Forms.ComboBox
    Friend WithEvents cbKoeffDifXX As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveKonfig2 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslbStatus As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Setting the progress bar's Value outside its Minimum to Maximum range throws
    ''' ArgumentOutOfRangeException, so any progress count must be kept within that range first.
    ''' </summary>
    Friend WithEvents tsspsProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents lbVmeshInterfase As System.Windows.Forms.Label
    Friend WithEvents lbVmeshTime As System.Windows.Forms.Label
    Friend WithEvents lbWorkTime As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
End Class
