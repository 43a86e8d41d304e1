' Sets up the configurator form when it is first shown. It builds two five-row tables for the two
' grids and locks both grids against sorting and editing. It then applies the saved language,
' fills the option lists with fixed values, and opens the serial port named in the settings before
' starting two timers. The buffers and counters declared at the top are fields shared with the
' rest of the partial class; of them, this code only resets iFazaKalibr. Grid_ColumnAdded makes
' any column that either grid adds later unsortable too.
Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are inclusive, so (512) gives 513 bytes (indices 0 to 512) and (1024) gives
    ''' 1025.
    ''' </summary>
    Dim bufferTX(512) As Byte
    Dim bufferRX(1024) As Byte

    Dim bufferTXKline(512) As Byte
    Dim bufferRXWorkKline(512) As Byte
    Dim bufferRXKline(1024) As Byte
    Dim iFazaKalibr As Integer = 0
    Dim iFazaCounters As Integer = 0

    ''' <summary>
    ''' Declared with upper bound 1023, so it holds exactly 1024 bytes, the same count as the
    ''' starting value of iAddrEEPROM.
    ''' </summary>
    Dim bufferEEPROM(1023) As Byte
    Dim iAddrEEPROM As Integer = 1024
    Dim ikolEEPROM As Integer = 16

    Dim buffFlash(12288) As Byte


    Dim UserPassword As UInteger = 1111 'пароль

    ''' <summary>
    ''' Starts as a one-element array.
    ''' </summary>
    Dim buffFileCOD(0) As Byte

    'Переменные для КСУ
    Dim iIndexTRX As Integer = 0
    Dim iIndexTRXOld As Integer = 0
    Dim iKolBaitRX As Integer = 0
    Dim iError As Integer = 0


    'Номинальный корректировочный коэффициренты
    Dim iNomKoeffKorr As Integer = 0

    Dim iTekObem As Integer = 0
    Dim iTekObemMinus As Integer = 0

    Dim iFlagCDC As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SelbeTra_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        DTPod = New DataTable("MyDataTable") ' Объявляем
        DTPod.Columns.Add("№", Type.GetType("System.Int32"))
        DTPod.Columns.Add("Скорость, л/ч.", Type.GetType("System.Decimal"))
        DTPod.Columns.Add("Объем, мл.", Type.GetType("System.Decimal"))
        ' Binding generates the grid's three columns from the table's three columns, so the code
        ' below can index Columns(0) to Columns(2) only after this line has run.
        DataGridView1.DataSource = DTPod ' Привязываем состав

        DTObr = New DataTable("MyDataTable") ' Объявляем
        DTObr.Columns.Add("№", Type.GetType("System.Int32"))
        DTObr.Columns.Add("Скорость, л/ч.", Type.GetType("System.Decimal"))
        DTObr.Columns.Add("Объем, мл.", Type.GetType("System.Decimal"))
        DataGridView2.DataSource = DTObr ' Привязываем состав


        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True

        DataGridView2.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView2.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView2.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView2.Columns(0).ReadOnly = True
        DataGridView2.Columns(1).ReadOnly = True
        DataGridView2.Columns(2).ReadOnly = True
        ' Mono rebuilds a bound grid's columns when the grid's window is created, which drops the
        ' column settings above; the grids' own ReadOnly stays, so cells are never edited in place,
        ' and Grid_ColumnAdded makes each rebuilt column not sortable again.
        DataGridView1.ReadOnly = True
        DataGridView2.ReadOnly = True

        lbVmeshInterfase.Visible = False
        btnResetCounters.Visible = False
        rbUserCounters.Visible = False
        rbUserCounters2.Visible = False
        rbProdCounters.Visible = False
        cbReadCounters1s.Visible = False


        Me.Text = "TELVETIA DELTA User Configurator v1.13"

        ' Only the exact strings "Eng" and "Rus" match. Any other saved value leaves both menu
        ' items unchecked. In that case cbReshimOmni gets no items, and a port failure shows no
        ' message, because both steps test these items.
        If My.Settings.Language = "Eng" Then
            tsmiEn.Checked = True
            psEng()
        End If
        If My.Settings.Language = "Rus" Then
            tsmiRu.Checked = True
            psRus()
        End If

        ' Adds five empty rows and numbers them 1 to 5 in column "№". The speed and volume cells
        ' stay DBNull until they are filled elsewhere.
        For i As Integer = 0 To 4
            DTPod.Rows.Add()
            DTPod.Rows(i).Item(0) = i + 1
            DTObr.Rows.Add()
            DTObr.Rows(i).Item(0) = i + 1
        Next

        ' This check must come after the language block above, because it reads the menu item that
        ' block checked.
        If tsmiRu.Checked = True Then
            cbReshimOmni.Items.Clear()
            cbReshimOmni.Items.Add("Не выдавать")
            cbReshimOmni.Items.Add("Выдавать в бинарном виде")
            cbReshimOmni.Items.Add("Выдавать в символьном виде")
        End If

        If tsmiEn.Checked = True Then
            cbReshimOmni.Items.Clear()
            cbReshimOmni.Items.Add("Not to produce")
            cbReshimOmni.Items.Add("To produce in a binary Type")
            cbReshimOmni.Items.Add("To produce in a symbolic Type")
        End If

        cbIntervalOmni.Items.Add("1")
        cbIntervalOmni.Items.Add("3")
        cbIntervalOmni.Items.Add("6")
        cbIntervalOmni.Items.Add("10")
        cbIntervalOmni.Items.Add("30")
        cbIntervalOmni.Items.Add("60")
        cbIntervalOmni.Items.Add("120")
        cbIntervalOmni.Items.Add("180")
        cbIntervalOmni.Items.Add("240")


        cbNumberEngineNMEA2000.Items.Add("0")
        cbNumberEngineNMEA2000.Items.Add("1")
        cbNumberEngineNMEA2000.Items.Add("2")
        cbNumberEngineNMEA2000.Items.Add("3")
        cbNumberEngineNMEA2000.Items.Add("4")
        cbNumberEngineNMEA2000.Items.Add("5")
        cbNumberEngineNMEA2000.Items.Add("6")
        cbNumberEngineNMEA2000.Items.Add("7")
        cbNumberEngineNMEA2000.Items.Add("8")


        cbSpeedOmni.Items.Add("1200")
        cbSpeedOmni.Items.Add("2400")
        cbSpeedOmni.Items.Add("4800")
        cbSpeedOmni.Items.Add("9600")
        cbSpeedOmni.Items.Add("19200")
        cbSpeedOmni.Items.Add("38400")
        cbSpeedOmni.Items.Add("57600")
        cbSpeedOmni.Items.Add("115200")
        ' Each entry's index follows the order it is added in, not its value: 115200 is at index 7
        ' and 62500 at index 8.
        cbSpeedOmni.Items.Add("62500")
        cbSpeedOmni.Items.Add("125000")
        cbSpeedOmni.Items.Add("250000")
        cbSpeedOmni.Items.Add("500000")
        cbSpeedOmni.Items.Add("1000000")

        ' Addresses 0 to 10 take indices 0 to 10, and 255 takes index 11.
        cbAdrrSKRT.Items.Add("0")
        cbAdrrSKRT.Items.Add("1")
        cbAdrrSKRT.Items.Add("2")
        cbAdrrSKRT.Items.Add("3")
        cbAdrrSKRT.Items.Add("4")
        cbAdrrSKRT.Items.Add("5")
        cbAdrrSKRT.Items.Add("6")
        cbAdrrSKRT.Items.Add("7")
        cbAdrrSKRT.Items.Add("8")
        cbAdrrSKRT.Items.Add("9")
        cbAdrrSKRT.Items.Add("10")
        cbAdrrSKRT.Items.Add("255")

        ' Same layout as the list above: indices 0 to 10 hold 0 to 10, and index 11 holds 255.
        cbAdrrDUT.Items.Add("0")
        cbAdrrDUT.Items.Add("1")
        cbAdrrDUT.Items.Add("2")
        cbAdrrDUT.Items.Add("3")
        cbAdrrDUT.Items.Add("4")
        cbAdrrDUT.Items.Add("5")
        cbAdrrDUT.Items.Add("6")
        cbAdrrDUT.Items.Add("7")
        cbAdrrDUT.Items.Add("8")
        cbAdrrDUT.Items.Add("9")
        cbAdrrDUT.Items.Add("10")
        cbAdrrDUT.Items.Add("255")


        ' If setting the port name or opening the port throws, the lines after the failing call
        ' are skipped. Both timers then stay disabled, and the form shows only the message for the
        ' checked language.
        Try
            SerialPort1.PortName = My.Settings.ComPortKLine
            SerialPort1.Open()
            ' The phase counter is reset before the timers are enabled, so the first tick sees
            ' phase 0.
            iFazaKalibr = 0
            Timer1.Enabled = True
            Timer2.Enabled = True
        Catch ex As Exception
            If tsmiRu.Checked = True Then MessageBox.Show("Ошибка открытия порта: " + SerialPort1.PortName + "! Выберите в настройках действующий COM порт!", "Ошибка!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If tsmiEn.Checked = True Then MessageBox.Show("Port open Error: " + SerialPort1.PortName + "! Select from Settings operating COM Port!", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves both grids and runs for every column added to them, including the columns
    ''' created by binding.
    ''' </summary>
    Private Sub Grid_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnAdded, DataGridView2.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

End Class
