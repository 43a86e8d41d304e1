Imports System.Windows.Forms
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub StartOpensTheWindowAndReportsAPortThatDoesNotOpen()
        ' Without meter arguments nothing is linked as COM1, so the first dialog is the port
        ' error.
        Using s As New Session()
            Assert.Contains("Ошибка открытия порта: COM1!", s.Answer("OK"))
            Assert.EndsWith(" v1.13", s.OnUi(Function() s.Form.Text))
            Assert.Equal({"Конфигурация", "Настройки", "Переменные", "Значения", "Обновление/Восстановление"},
                         s.OnUi(Function() s.Form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray()))
            ' With the port closed, the timer stays off.
            Assert.False(s.OnUi(Function() s.Form.Timer1.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheTitle()
        Using s As New Session()
            ' The port error is dismissed first, since Begin waits until no dialog is open. The
            ' About dialog is then answered, and its text is returned.
            s.Answer("OK")
            s.Begin(Sub() s.Form.ОПрограммеToolStripMenuItem.PerformClick())
            Assert.EndsWith(" v1.13", s.Answer("OK"))
        End Using
    End Sub

    <Fact>
    Public Sub TheLanguageChosenRelabelsTheWindowAndOpensTheNextStart()
        ' Reads the tab captions on the UI thread of the given session.
        Dim tabs = Function(s As Session) s.OnUi(Function() s.Form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
        Using s As New Session("--type 11")
            s.WaitForRead()
            s.OnUi(Sub() s.Form.tsmiEn.PerformClick())
            Assert.Equal({"Configuration", "Settings", "Variables", "Values", "Update/Recovery"}, tabs(s))
        End Using
        ' keepSettings starts from the settings the first session saved, so the window opens in
        ' English.
        Using s As New Session("--type 11", keepSettings:=True)
            s.WaitForRead()
            Assert.Equal("Model: Delta PN 100", s.OnUi(Function() s.Form.lbModel.Text))
            Assert.Equal({"Configuration", "Settings", "Variables", "Values", "Update/Recovery"}, tabs(s))
            s.OnUi(Sub() s.Form.tsmiRu.PerformClick())
            Assert.Equal({"Конфигурация", "Настройки", "Переменные", "Значения", "Обновление/Восстановление"}, tabs(s))
        End Using
        ' After the second session switched back, the saved language is Rus again.
        My.Settings.Reload()
        Assert.Equal("Rus", My.Settings.Language)
    End Sub
End Class
