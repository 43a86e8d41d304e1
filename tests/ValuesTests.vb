Imports Xunit

Public Class ValuesTests
    <Fact>
    Public Sub TheValuesTabShowsTheMetersFlowsTemperaturesSensorAndModeAndChartsThem()
        ' Supply 250.5 and return 60 give the 190.5 shown as the difference. The flags also make
        ' the window show overload mode and the intervention sensor as on.
        Using s As New Session("--supply 250.5 --return 60 --intervention")
            Dim f = s.Form
            s.OnUi(Sub() f.TabControl1.SelectedTab = f.TabPage3)
            Session.WaitFor(Function() s.OnUi(Function() f.lbReshimrabotyTek.Text) = "Текущий режим работы: Перегрузка")
            Assert.Equal({"Скорость потока камеры подачи: 250.5", "Скорость потока камеры обратки: 60.0", "Скорость потока отбора: 190.5",
                          "Температура камеры подачи: 45.5", "Температура камеры обратки: 38.5", "Датчик вмешательства: Вкл."},
                         s.OnUi(Function() {f.cbSpeedPod.Text, f.cbSpeedObr.Text, f.cbSpeedDif.Text, f.lbTemperPod.Text, f.lbTemperObr.Text, f.lbVmeshetelstvoDat.Text}))
            ' The number of points each of the four chart lines holds.
            Dim points = Function() {f.Line1, f.Line2, f.Line3, f.Line4}.Select(Function(l) l.XValues.Count).ToArray()
            Dim first = s.OnUi(points)
            ' The lines get their points together, so all four counts match at first.
            Assert.True(first.All(Function(n) n = first(0)))
            ' Waits until at least one new point has been added.
            Session.WaitFor(Function() s.OnUi(points)(0) > first(0))
            s.OnUi(Sub() f.cbSpeedObr.Checked = False)
            Session.WaitFor(Function() s.OnUi(points)(0) > first(0) + 1)
            Dim unchecked = s.OnUi(points)
            ' Unchecking the return flow cleared its line and stopped it, while the other three
            ' lines keep equal counts.
            Assert.Equal({unchecked(0), 0, unchecked(0), unchecked(0)}, unchecked)
            Assert.False(s.OnUi(Function() f.Line2.Active))
            ' Erasing and counting happen in one UI call, so the counts are read right after the
            ' erase.
            Assert.Equal({0, 0, 0, 0}, s.OnUi(Function()
                                                  f.btnEraseGrafiki.PerformClick()
                                                  Return points()
                                              End Function))
        End Using
    End Sub

    <Fact>
    Public Sub TheStoredVolumeGrowsAndStartsAgainFromZero()
        ' A difference of 1 between supply and return makes the stored volume grow. A reset shows
        ' 0.000, and the volume then grows again.
        Using s As New Session("--supply 101 --return 100")
            Dim f = s.Form
            s.OnUi(Sub() f.TabControl1.SelectedTab = f.TabPage3)
            Session.WaitFor(Function() Session.Number(s.OnUi(Function() f.cbObemDif.Text)) >= 0.001D)
            s.OnUi(Sub() f.btnObnulit.PerformClick())
            Session.WaitFor(Function() s.OnUi(Function() f.cbObemDif.Text) = "Накопленный объем: 0.000")
            Session.WaitFor(Function() Session.Number(s.OnUi(Function() f.cbObemDif.Text)) >= 0.001D)
        End Using
    End Sub

    <Fact>
    Public Sub TheVariablesTabFollowsTheMetersCountersInTheCurrentMode()
        Using s As New Session("--supply 300 --return 100")
            Dim f = s.Form
            Dim overload = Function() {f.lbDifPeregr, f.lbPodPeregr, f.lbObrPeregr}.Select(Function(l) Session.Number(l.Text)).ToArray()
            ' The wait needs each overload counter to be above zero, and the next wait needs each
            ' one to rise past its first read value.
            Session.WaitFor(Function() s.OnUi(overload).All(Function(v) v > 0))
            Dim first = s.OnUi(overload)
            Session.WaitFor(Function() s.OnUi(overload).Zip(first, Function(now, before) now > before).All(Function(grew) grew))
            ' Every other counter and time label stays at zero for this flow.
            Assert.All(s.OnUi(Function() {f.lbDifXX, f.lbDifNom, f.lbPodXX, f.lbPodNom, f.lbObrXX, f.lbObrNom, f.lbDifXXTime, f.lbDifNomTime, f.lbPodNomTime}.Select(Function(l) l.Text).ToArray()),
                       Sub(text) Assert.Equal(0D, Session.Number(text)))
            ' The total time comes in a reply before the mode times, so a share may run a second ahead.
            Assert.All(s.OnUi(Function() {f.lbDifPeregrTime, f.lbPodPeregrTime, f.lbObrPeregrTime, f.lbDifSummTime}.Select(Function(l) Session.Number(l.Text)).ToArray()),
                       Sub(share) Assert.InRange(share, 100D, 150D))
            ' The total work time stays at 0.0 hours throughout.
            Assert.Equal("Общее время работы: 0.0 ч.", s.OnUi(Function() f.lbWorkTime.Text))
        End Using
    End Sub
End Class
