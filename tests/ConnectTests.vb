Imports Xunit

''' <summary>
''' Each test starts the program against Meter.exe of the given type and checks what the window
''' shows once the meter has been read.
''' </summary>
Public Class ConnectTests
    <Theory>
    <InlineData("11", "Модель: Delta PN 100", "Серийный номер: 20123456")>
    <InlineData("31", "Модель: Delta A 100 I", "Серийный номер: 153123456")>
    Public Sub StartIdentifiesTheMeterAndReadsItsConfiguration(type As String, model As String, serial As String)
        ' The type goes to Meter.exe on its command line. WaitForRead then blocks until the meter
        ' program has printed a line starting with 80 and, after it, one starting with 73.
        Using s As New Session("--type " & type)
            Dim f = s.Form
            s.WaitForRead()
            ' Month and day come without leading zeros, so the date reads 2026.7.15 rather than
            ' 2026.07.15.
            Assert.Equal("Дата изготовления: 2026.7.15", s.OnUi(Function() f.lbDataKalibr.Text))
            Assert.Equal({model, serial, "Аппаратная версия: 2.0", "Версия прошивки: 3.0", "Версия протокола: 2.0"},
                         s.OnUi(Function() {f.lbModel.Text, f.lbSerNom.Text, f.lbVerHard.Text, f.lbVerFirm.Text, f.lbVerProt.Text}))
            ' The Конфигурация tab, then the Настройки tab.
            Assert.Equal({"19200", "1", "2", "10", "Не выдавать", "10.000", "-50.000", "20.0", "0.00095"},
                         s.OnUi(Function() {f.cbSpeedOmni.Text, f.cbAdrrSKRT.Text, f.cbAdrrDUT.Text, f.cbIntervalOmni.Text, f.cbReshimOmni.Text,
                                            f.cbNormImp.Text, f.cbGidroUdar.Text, f.cbTemperPrived.Text, f.cbKoeffTemperRash.Text}))
            Assert.Equal({True, True, False, True}, s.OnUi(Function() {f.rbRS232.Checked, f.cbUpitPodtyachkaKLine.Checked, f.cbTermoComp.Checked, f.rbLiters.Checked}))
            Assert.Equal({"600", "400", "30", "600", "400", "30", "300", "150", "5", "1.0", "1.0", "1.0"},
                         s.OnUi(Function() {f.cbPodNakr.Text, f.cbPodPeregryz.Text, f.cbPodXX.Text, f.cbObrNakr.Text, f.cbObrPeregryz.Text, f.cbObrXX.Text,
                                            f.cbDifNakr.Text, f.cbDifPeregryz.Text, f.cbDifXX.Text, f.cbKoeffPodXX.Text, f.cbKoeffObrNom.Text, f.cbKoeffDifPeregr.Text}))
            ' Both calibration grids read back the same five rows. Column 1 doubles from 18 to 288
            ' and column 2 is 5 in every row, flattened row by row into ten values.
            For Each grid In {f.DataGridView1, f.DataGridView2}
                Assert.Equal({18D, 5D, 36D, 5D, 72D, 5D, 144D, 5D, 288D, 5D},
                             s.OnUi(Function() Enumerable.Range(0, 5).SelectMany(Function(i) {CDec(grid.Rows(i).Cells(1).Value), CDec(grid.Rows(i).Cells(2).Value)}).ToArray()))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownTypeShowsTheModelAsNotDefined()
        Using s As New Session("--type 01")
            ' With type 01 the test polls the model label itself instead of calling WaitForRead,
            ' then expects the serial number with XX in front.
            Session.WaitFor(Function() s.OnUi(Function() s.Form.lbModel.Text) = "Модель: Не определена!")
            Assert.Equal("Серийный номер: XX123456", s.OnUi(Function() s.Form.lbSerNom.Text))
        End Using
    End Sub
End Class
