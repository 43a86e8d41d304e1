Imports Xunit

Public Class SettingsTests
    <Fact>
    Public Sub CoefficientsStepBySendAndComeBackInTheirModesCombos()
        Using s As New Session("--type 11")
            Dim f = s.Form
            s.WaitForRead()
            ' Clicks a step button and waits for a meter line starting with "65 0" and the given
            ' index, so each step reaches the meter before the next. The indexes 1, 4 and 7 go
            ' with supply, return and difference.
            Dim press = Sub(button As Windows.Forms.Button, index As Integer)
                            Dim since = s.MeterLines().Length
                            s.Click(button)
                            Session.WaitFor(Function() s.MeterLines().Skip(since).Any(Function(l) l.StartsWith("65 0" & index)))
                        End Sub
            ' In nominal mode each step moves a coefficient by 0.001: one step up gives 1.0010,
            ' two up give 1.0020 and one down gives 0.9990.
            s.OnUi(Sub() f.rbNomKoeff.Checked = True)
            press(f.btnUpPodKoeff, 1)
            press(f.btnUpObrKoeff, 4)
            press(f.btnUpObrKoeff, 4)
            press(f.btnDownDifKoeff, 7)
            Dim labels = Function() {f.lbPodKoeff.Text, f.lbObrKoeff.Text, f.lbDifKoeff.Text}
            Assert.Equal({"1.0010", "1.0020", "0.9990"}, s.OnUi(labels))
            ' Switching to overload mode shows that mode's own coefficients, still at 1.0000.
            s.OnUi(Sub() f.rbPerKoeff.Checked = True)
            Assert.Equal({"1.0000", "1.0000", "1.0000"}, s.OnUi(labels))
            ' A word in the overload combo makes the step button open a dialog and send nothing
            ' starting with 65. Every label stays as it was.
            s.OnUi(Sub() f.cbKoeffPodPeregr.Text = "one")
            Dim before = s.MeterLines().Length
            s.Click(f.btnUpPodKoeff)
            s.Answer("OK")
            Assert.Equal({"1.0000", "1.0000", "1.0000"}, s.OnUi(labels))
            Assert.DoesNotContain(s.MeterLines().Skip(before), Function(l) l.StartsWith("65"))
            ' The re-read shows that the meter kept the steps, and the word in the overload combo
            ' gives way to the meter's 1.0.
            s.Click(f.btnReload)
            s.WaitForRead(before)
            Assert.Equal({"1.001", "1.002", "0.999", "1.0"}, s.OnUi(Function() {f.cbKoeffPodNom.Text, f.cbKoeffObrNom.Text, f.cbKoeffDifNom.Text, f.cbKoeffPodPeregr.Text}))
        End Using
    End Sub

    <Fact>
    Public Sub RereadFindsTheMeterAgainAndDropsUnsavedEdits()
        Using s As New Session("--type 31")
            Dim f = s.Form
            s.WaitForRead()
            s.OnUi(Sub() f.cbSpeedOmni.Text = "1200")
            Dim since = s.MeterLines().Length
            s.Click(f.btnReload)
            s.WaitForRead(since)
            Assert.Equal("19200", s.OnUi(Function() f.cbSpeedOmni.Text))
            ' A line starting with "90 00-D0-20" appears again after the click, and the unsaved
            ' 1200 gives way to the read 19200.
            Assert.Contains(s.MeterLines().Skip(since), Function(l) l.StartsWith("90 00-D0-20"))
        End Using
    End Sub

    <Fact>
    Public Sub FactoryDefaultsComeBackOnYesAndNotOnNo()
        Using s As New Session("--type 11")
            Dim f = s.Form
            s.WaitForRead()
            ' 9600 is saved first so that the factory value 19200 can be seen to come back.
            s.OnUi(Sub() f.cbSpeedOmni.Text = "9600")
            s.Save(f.btnSaveKonfig1)
            s.Click(f.btnProdactionKonfig)
            Assert.Contains("Возврат к заводским настройкам", s.Answer("No"))
            Dim since = s.MeterLines().Length
            s.Click(f.btnProdactionKonfig)
            s.Answer("Yes")
            s.WaitForRead(since)
            Assert.Equal("19200", s.OnUi(Function() f.cbSpeedOmni.Text))
            ' Exactly one line starting with 70 in the whole session shows that No sent nothing
            ' and Yes sent one request.
            Assert.Equal(1, s.MeterLines().Count(Function(l) l.StartsWith("70")))
        End Using
    End Sub

    <Fact>
    Public Sub APortChosenThatOpensIsUsedAndKept()
        ' With the link named "other", no COM1 exists, so the start reports the port error before
        ' anything else.
        Using s As New Session("--type 11", link:="other")
            Dim f = s.Form
            Assert.Contains("Ошибка открытия порта: COM1!", s.Answer("OK"))
            Dim choose = Sub(answer As String, name As String)
                             ' Begin is used because the menu item opens a modal dialog that OnUi
                             ' would wait on.
                             s.Begin(Sub() f.tsmiCOMPort.PerformClick())
                             s.Answer(answer, name)
                         End Sub
            choose("Cancel", Nothing)
            Threading.Thread.Sleep(500)
            Assert.Null(s.Dialog())
            choose("OK", "nowhere")
            Assert.Contains("Ошибка открытия порта: nowhere!", s.Answer("OK"))
            choose("OK", "other")
            s.WaitForRead()
            Assert.Equal("Модель: Delta PN 100", s.OnUi(Function() f.lbModel.Text))
            ' The test runs in the program's own process, so Reload reads the settings the program
            ' saved once the port opened.
            My.Settings.Reload()
            Assert.Equal({"other", "Rus"}, {My.Settings.ComPortKLine, My.Settings.Language})
            ' While connected, a name that does not open stops the exchange; the working one starts it again.
            choose("OK", "nowhere")
            Assert.Contains("Ошибка открытия порта: nowhere!", s.Answer("OK"))
            Dim since = s.MeterLines().Length
            choose("OK", "other")
            s.WaitForRead(since)
        End Using
    End Sub
End Class
