Imports System.Windows.Forms
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub StartOpensTheWindowAndReportsAPortThatDoesNotOpen()
        Using s As New Session()
            Assert.Contains("Ошибка открытия порта: COM1!", s.Answer("OK"))
            Assert.EndsWith(" v1.13", s.OnUi(Function() s.Form.Text))
            Assert.Equal({"Конфигурация", "Настройки", "Переменные", "Значения", "Обновление/Восстановление"},
                         s.OnUi(Function() s.Form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray()))
            Assert.False(s.OnUi(Function() s.Form.Timer1.Enabled))
        End Using
    End Sub
End Class
