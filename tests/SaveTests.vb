Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

Public Class SaveTests
    <Theory>
    <InlineData("11", "Rus", "Выдавать в символьном виде")>
    <InlineData("31", "Eng", "Not to produce")>
    Public Sub ChangedFieldsOfBothTabsAreSavedAndReadBack(type As String, language As String, mode As String)
        ' The language setting decides which mode text the combo accepts, hence Russian text for
        ' Rus and English text for Eng.
        Using s As New Session("--type " & type, language)
            Dim f = s.Form
            s.WaitForRead()
            ' All edits happen in one UI call, so the window holds every change from both tabs
            ' before the save button is pressed.
            s.OnUi(Sub()
                       f.cbSpeedOmni.Text = "9600"
                       f.cbAdrrDUT.Text = "5"
                       f.cbIntervalOmni.Text = "30"
                       f.cbReshimOmni.Text = mode
                       f.cbModbus.Checked = True
                       f.cbUpitPodtyachkaKLine.Checked = False
                       f.rbGallons.Checked = True
                       f.cbNormImp.Text = "12.5"
                       f.cbGidroUdar.Text = "-40"
                       f.cbDifPeregryz.Text = "120"
                       f.cbPodXX.Text = "25"
                       f.cbKoeffObrNom.Text = "1.05"
                   End Sub)
            ' Save answers the code prompt with 1111 and waits for the re-read that follows, so
            ' the boxes checked below hold what the meter sent back, not what was typed.
            s.Save(f.btnSaveKonfig2)
            ' Numbers come back reformatted: 12.5 shows as 12.500 and -40 as -40.000, while 120,
            ' 25 and 1.05 keep their form.
            Assert.Equal({"9600", "5", "30", mode, "12.500", "-40.000", "120", "25", "1.05"},
                         s.OnUi(Function() {f.cbSpeedOmni.Text, f.cbAdrrDUT.Text, f.cbIntervalOmni.Text, f.cbReshimOmni.Text, f.cbNormImp.Text,
                                            f.cbGidroUdar.Text, f.cbDifPeregryz.Text, f.cbPodXX.Text, f.cbKoeffObrNom.Text}))
            Assert.Equal({True, False, True}, s.OnUi(Function() {f.cbModbus.Checked, f.cbUpitPodtyachkaKLine.Checked, f.rbGallons.Checked}))
        End Using
    End Sub

    <Fact>
    Public Sub CalibrationCellsTakeNumbersAndAreSaved()
        Using s As New Session("--type 11")
            Dim f = s.Form
            s.WaitForRead()
            ' The grids must be on the shown tab for GetCellDisplayRectangle to give a rectangle
            ' to press in.
            s.OnUi(Sub() f.TabControl1.SelectedTab = f.TabPage1)
            ' Presses at the cell, or at the column's header for row -1, as Mono delivers them to the grid.
            Dim mouse = Sub(grid As DataGridView, row As Integer, column As Integer, presses As (String, Integer)())
                            ' For row -1 this is the column header's rectangle. The press lands in
                            ' its middle, so X 10 with width 50 gives X 35.
                            Dim cell = grid.GetCellDisplayRectangle(column, row, False)
                            For Each press In presses
                                GetType(DataGridView).GetMethod(press.Item1, BindingFlags.NonPublic Or BindingFlags.Instance) _
                                    .Invoke(grid, {New MouseEventArgs(MouseButtons.Left, press.Item2, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)})
                            Next
                        End Sub
            Dim edit = Sub(grid As DataGridView, row As Integer, column As Integer, value As String)
                           ' A press with click count 1, then a double press with count 2, opens
                           ' the editing dialog. Begin does not wait for that dialog, and Answer
                           ' types the value and presses OK.
                           s.Begin(Sub() mouse(grid, row, column, {("OnMouseDown", 1), ("OnMouseUp", 1), ("OnMouseDown", 2), ("OnMouseDoubleClick", 2), ("OnMouseUp", 2)}))
                           s.Answer("OK", value)
                       End Sub
            ' Header clicks on № (twice) and on the rate leave both tables unsorted.
            For Each grid In {f.DataGridView1, f.DataGridView2}
                ' Column 0 is clicked twice and column 1 once, and the row numbers in column 0
                ' must still run from 1 to 5 afterwards.
                For Each column In {0, 0, 1}
                    s.OnUi(Sub() mouse(grid, -1, column, {("OnMouseDown", 1), ("OnMouseUp", 1), ("OnMouseClick", 1)}))
                Next
                Assert.Equal({1, 2, 3, 4, 5}, s.OnUi(Function() grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)).ToArray()))
            Next
            edit(f.DataGridView1, 0, 1, "25")
            edit(f.DataGridView2, 0, 2, "6.5")
            ' A word here, and a zero in the next edit, are not taken: those cells keep their read
            ' values 5 and 36.
            edit(f.DataGridView1, 1, 2, "many")
            edit(f.DataGridView2, 1, 1, "0")
            Dim cells = Function() {CDec(f.DataGridView1.Rows(0).Cells(1).Value), CDec(f.DataGridView2.Rows(0).Cells(2).Value), CDec(f.DataGridView1.Rows(1).Cells(2).Value),
                                    CDec(f.DataGridView2.Rows(1).Cells(1).Value)}
            Assert.Equal({25D, 6.5D, 5D, 36D}, s.OnUi(cells))
            s.Save(f.btnSaveKonfig1)
            Assert.Equal({25D, 6.5D, 5D, 36D}, s.OnUi(cells))
            ' The untouched rate in the second grid's first row is still 18, so an edit changes
            ' only its own cell.
            Assert.Equal(18D, s.OnUi(Function() CDec(f.DataGridView2.Rows(0).Cells(1).Value)))
        End Using
    End Sub

    <Fact>
    Public Sub SavingStopsAtABadThresholdACancelledOrWrongCodeARefusedPasswordAndAnIntervalAbove255()
        Using s As New Session("--type 11")
            Dim f = s.Form
            s.WaitForRead()
            ' -20 is refused with the threshold error. -30 passes that check, and the dialog after
            ' it, the code prompt, is cancelled.
            s.OnUi(Sub() f.cbGidroUdar.Text = "-20")
            s.Click(f.btnSaveKonfig1)
            Assert.Contains("Ошибка значения порога гидроудара!", s.Answer("OK"))
            s.OnUi(Sub() f.cbGidroUdar.Text = "-30")
            s.Click(f.btnSaveKonfig1)
            s.Answer("Cancel")
            ' Both codes are refused without any meter line starting with 81. The code 2222 below
            ' does produce such a line before the same message.
            For Each code In {"many", "10000"}
                s.Click(f.btnSaveKonfig1)
                s.Answer("OK", code)
                Assert.Contains("Пароль не верен!", s.Answer("OK"))
            Next
            ' A second's pause gives any further dialog time to open before the check that none
            ' did.
            Threading.Thread.Sleep(1000)
            Assert.Null(s.Dialog())
            Assert.DoesNotContain(s.MeterLines(), Function(l) l.StartsWith("81"))
            s.Click(f.btnSaveKonfig1)
            s.Answer("OK", "2222")
            Assert.Contains("Пароль не верен!", s.Answer("OK"))
            Assert.Contains(s.MeterLines(), Function(l) l.StartsWith("81"))
            ' 300 exceeds 255, so even with the accepted code 1111 the save stops with a parameter
            ' error and no meter line starting with 94 appears.
            s.OnUi(Sub() f.cbIntervalOmni.Text = "300")
            s.Click(f.btnSaveKonfig1)
            s.Answer("OK", "1111")
            Assert.Contains("Ошибка значения параметра!", s.Answer("OK"))
            Assert.DoesNotContain(s.MeterLines(), Function(l) l.StartsWith("94"))
        End Using
    End Sub
End Class
