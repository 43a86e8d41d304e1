' Lets the user step nine correction coefficients up or down and switch the interface language.
' The coefficients cover three channels (supply, return, difference) in three modes (idle,
' nominal, overload). Each plus or minus press changes the text of one of nine combo boxes by
' 0.001. It stores the new value in sNomKoeffKorrZnach and a 0–8 slot index in iNomKoeffKorr, then
' sets iFazaKalibr to 50 and Timer1 to 10 ms. The mode radio buttons only choose which three boxes
' the Pod/Obr/Dif labels show. The language menu items save the choice to My.Settings, relabel the
' form, and put iFazaKalibr and Timer1 back to 0 and 60 ms.
Imports Steema.TeeChart.Styles

Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form

#Region "Процедуры обработки событий от кнопок: калибровка. CYTATECUserConfig320.vb"

    'Кнопка "Увеличить (+)" коэффициент ПОДАЧА
    Private Sub btnUpPodKoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpPodKoeff.Click

        ' This handler and its five siblings share one pattern. The checked mode radio picks which
        ' box of this channel is stepped. The channel fixes the index group: supply 0–2, return
        ' 3–5, difference 6–8, with idle, nominal and overload at +0, +1 and +2.
        Try
            'Увеличиваем значение коффициентов
            If Me.rbXXKoeff.Checked Then
                ' Format rounds the sum to four places, so repeated presses give clean steps
                ' without float noise: "1.0000" becomes "1.0010". Parsing and formatting both use
                ' the current culture, so the round trip keeps the same decimal separator.
                Me.cbKoeffPodXX.Text = Format(Convert.ToSingle(Me.cbKoeffPodXX.Text) + 0.001, "0.0000")
                ' Reading the value back from the formatted text, rather than keeping the raw sum,
                ' makes the stored value match exactly what the box shows.
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffPodXX.Text)
                iNomKoeffKorr = 0
            End If
            ' These are separate If blocks, not ElseIf, so if more than one radio reported
            ' Checked, the last matching branch would decide the final value and index.
            If Me.rbNomKoeff.Checked Then
                ' Worked case: nominal mode with "0.9985" gives 0.9995. That is stored with index
                ' 1 and shown as "0.9995" on lbPodKoeff.
                Me.cbKoeffPodNom.Text = Format(Convert.ToSingle(Me.cbKoeffPodNom.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffPodNom.Text)
                iNomKoeffKorr = 1
            End If
            If Me.rbPerKoeff.Checked Then
                Me.cbKoeffPodPeregr.Text = Format(Convert.ToSingle(Me.cbKoeffPodPeregr.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffPodPeregr.Text)
                iNomKoeffKorr = 2
            End If
            ' This also runs when no mode is checked, and then the index and value from the
            ' previous press are kept. Any parse failure above lands in the Catch, which shows a
            ' parameter value error, and the phase, interval and label keep their old state. A
            ' branch that finished before the failure keeps its effect.
            iFazaKalibr = 50
            ' The phase value 50 and a 10 ms interval are always set as a pair here. The language
            ' handlers below reset the same two fields to 0 and 60.
            Me.Timer1.Interval = 10
            ' The label shows the value last stored, so it tracks the box of whichever mode was
            ' just stepped.
            Me.lbPodKoeff.Text = Format(sNomKoeffKorrZnach, "0.0000")
        Catch ex As Exception
            sOshibkaZnacheniya()

        End Try

    End Sub

    'Кнопка "Уменьшить (-)" коэффициент ПОДАЧА
    Private Sub btnDownPodKoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownPodKoeff.Click

        ' Mirror of the plus handler with 0.001 subtracted. It writes the same indices 0–2, so
        ' plus and minus for one mode address the same coefficient slot.
        Try
            'Уменьшаем значение коффициентов
            If Me.rbXXKoeff.Checked Then
                ' No bound is applied in either direction: minus at "0.0000" gives "-0.0010", and
                ' that negative value is stored and shown like any other.
                Me.cbKoeffPodXX.Text = Format(Convert.ToSingle(Me.cbKoeffPodXX.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffPodXX.Text)
                iNomKoeffKorr = 0
            End If
            If Me.rbNomKoeff.Checked Then
                Me.cbKoeffPodNom.Text = Format(Convert.ToSingle(Me.cbKoeffPodNom.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffPodNom.Text)
                iNomKoeffKorr = 1
            End If
            If Me.rbPerKoeff.Checked Then
                Me.cbKoeffPodPeregr.Text = Format(Convert.ToSingle(Me.cbKoeffPodPeregr.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffPodPeregr.Text)
                iNomKoeffKorr = 2
            End If
            iFazaKalibr = 50
            Me.Timer1.Interval = 10
            Me.lbPodKoeff.Text = Format(sNomKoeffKorrZnach, "0.0000")
        Catch ex As Exception
            sOshibkaZnacheniya()

        End Try

    End Sub

    'Кнопка "Увеличить (+)" коэффициент ОБРАТКА
    Private Sub btnUpObrKoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpObrKoeff.Click

        ' Return channel: the same steps as the supply handlers, but with slot indices 3, 4 and 5,
        ' and the result shown on lbObrKoeff.
        Try
            'Увеличиваем значение коффициентов
            If Me.rbXXKoeff.Checked Then
                Me.cbKoeffObrXX.Text = Format(Convert.ToSingle(Me.cbKoeffObrXX.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffObrXX.Text)
                iNomKoeffKorr = 3
            End If
            If Me.rbNomKoeff.Checked Then
                ' Example: nominal return at "1.0200" becomes "1.0210", stored with index 4.
                Me.cbKoeffObrNom.Text = Format(Convert.ToSingle(Me.cbKoeffObrNom.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffObrNom.Text)
                iNomKoeffKorr = 4
            End If
            If Me.rbPerKoeff.Checked Then
                Me.cbKoeffObrPeregr.Text = Format(Convert.ToSingle(Me.cbKoeffObrPeregr.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffObrPeregr.Text)
                iNomKoeffKorr = 5
            End If
            iFazaKalibr = 50
            Me.Timer1.Interval = 10
            Me.lbObrKoeff.Text = Format(sNomKoeffKorrZnach, "0.0000")
        Catch ex As Exception
            sOshibkaZnacheniya()

        End Try

    End Sub

    'Кнопка "Уменьшить (-)" коэффициент ОБРАТКА
    Private Sub btnDownObrKoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownObrKoeff.Click

        ' Decrement for the return channel. It uses the same indices 3–5 as its plus counterpart,
        ' so both buttons target one slot per mode.
        Try
            'Уменьшаем значение коффициентов
            If Me.rbXXKoeff.Checked Then
                Me.cbKoeffObrXX.Text = Format(Convert.ToSingle(Me.cbKoeffObrXX.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffObrXX.Text)
                iNomKoeffKorr = 3
            End If
            If Me.rbNomKoeff.Checked Then
                Me.cbKoeffObrNom.Text = Format(Convert.ToSingle(Me.cbKoeffObrNom.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffObrNom.Text)
                iNomKoeffKorr = 4
            End If
            If Me.rbPerKoeff.Checked Then
                Me.cbKoeffObrPeregr.Text = Format(Convert.ToSingle(Me.cbKoeffObrPeregr.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffObrPeregr.Text)
                iNomKoeffKorr = 5
            End If
            iFazaKalibr = 50
            Me.Timer1.Interval = 10
            Me.lbObrKoeff.Text = Format(sNomKoeffKorrZnach, "0.0000")
        Catch ex As Exception
            sOshibkaZnacheniya()

        End Try

    End Sub

    'Кнопка "Увеличить (+)" коэффициент РАЗНОСТЬ
    Private Sub btnUpDifKoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpDifKoeff.Click

        ' Difference channel: indices 6, 7 and 8, with the result shown on lbDifKoeff.
        Try

            If Me.rbXXKoeff.Checked Then
                Me.cbKoeffDifXX.Text = Format(Convert.ToSingle(Me.cbKoeffDifXX.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffDifXX.Text)
                iNomKoeffKorr = 6
            End If
            If Me.rbNomKoeff.Checked Then
                Me.cbKoeffDifNom.Text = Format(Convert.ToSingle(Me.cbKoeffDifNom.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffDifNom.Text)
                iNomKoeffKorr = 7
            End If
            If Me.rbPerKoeff.Checked Then
                Me.cbKoeffDifPeregr.Text = Format(Convert.ToSingle(Me.cbKoeffDifPeregr.Text) + 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffDifPeregr.Text)
                iNomKoeffKorr = 8
            End If
            iFazaKalibr = 50
            Me.Timer1.Interval = 10
            ' Only the difference label is refreshed. The supply and return labels keep whatever
            ' they showed.
            Me.lbDifKoeff.Text = Format(sNomKoeffKorrZnach, "0.0000")
        Catch ex As Exception
            sOshibkaZnacheniya()

        End Try

    End Sub

    'Кнопка "Уменьшить (-)" коэффициент РАЗНОСТЬ
    Private Sub btnDownDifKoeff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownDifKoeff.Click

        ' Decrement for the difference channel. Example: overload at "0.5000" becomes "0.4990",
        ' stored with index 8.
        Try
            'Уменьшаем значение коффициентов
            If Me.rbXXKoeff.Checked Then
                Me.cbKoeffDifXX.Text = Format(Convert.ToSingle(Me.cbKoeffDifXX.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffDifXX.Text)
                iNomKoeffKorr = 6
            End If
            If Me.rbNomKoeff.Checked Then
                Me.cbKoeffDifNom.Text = Format(Convert.ToSingle(Me.cbKoeffDifNom.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffDifNom.Text)
                iNomKoeffKorr = 7
            End If
            If Me.rbPerKoeff.Checked Then
                Me.cbKoeffDifPeregr.Text = Format(Convert.ToSingle(Me.cbKoeffDifPeregr.Text) - 0.001, "0.0000")
                sNomKoeffKorrZnach = Convert.ToSingle(Me.cbKoeffDifPeregr.Text)
                iNomKoeffKorr = 8
            End If
            iFazaKalibr = 50
            Me.Timer1.Interval = 10
            Me.lbDifKoeff.Text = Format(sNomKoeffKorrZnach, "0.0000")
        Catch ex As Exception
            sOshibkaZnacheniya()

        End Try

    End Sub

#End Region

#Region "Процедуры обработки данных и событий: CYTATECUserConfig320.vb"

    'выбор какой коэффициент показывать ХХ
    Private Sub rbXXKoeff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbXXKoeff.CheckedChanged

        ' CheckedChanged fires both for the radio being cleared and for the one being set. The
        ' Checked test keeps only the newly selected mode, so the three labels are refilled once
        ' per switch.
        Try

            If Me.rbXXKoeff.Checked Then
                ' Each label reformats its box text to four decimals, so a hand-typed "1.5" is
                ' shown as "1.5000". The box itself keeps "1.5" until a plus or minus press
                ' rewrites it.
                Me.lbPodKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffPodXX.Text), "0.0000")
                Me.lbObrKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffObrXX.Text), "0.0000")
                ' If a box holds text that does not parse, the empty Catch swallows the exception.
                ' Labels set before the failure keep their new text, later ones keep the old text,
                ' and no error message appears, unlike the plus and minus buttons.
                Me.lbDifKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffDifXX.Text), "0.0000")
            End If

        Catch ex As Exception

        End Try

    End Sub

    'выбор какой коэффициент показывать НОМ
    Private Sub rbNomKoeff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNomKoeff.CheckedChanged

        ' Same as the idle handler, but it reads the three nominal boxes.
        Try

            If Me.rbNomKoeff.Checked Then
                Me.lbPodKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffPodNom.Text), "0.0000")
                Me.lbObrKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffObrNom.Text), "0.0000")
                Me.lbDifKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffDifNom.Text), "0.0000")
            End If

        Catch ex As Exception

        End Try

    End Sub

    'выбор какой коэффициент показывать ПЕР
    Private Sub rbPerKoeff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPerKoeff.CheckedChanged

        ' Same as the idle handler, but it reads the three overload boxes.
        Try

            If Me.rbPerKoeff.Checked Then
                Me.lbPodKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffPodPeregr.Text), "0.0000")
                Me.lbObrKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffObrPeregr.Text), "0.0000")
                Me.lbDifKoeff.Text = Format(Convert.ToSingle(Me.cbKoeffDifPeregr.Text), "0.0000")
            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Процедуры обработки событий от кнопок: смена языка. Файл Form1.vb"

    ''' <summary>
    ''' Order of steps: store the language, update the menu checks, relabel the controls, then reset
    ''' the calibration phase and timer.
    ''' </summary>
    Private Sub tsmiRu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiRu.Click
        'Установка выбранного языка пункта Русский
        My.Settings.Language = "Rus"
        ' Save writes the user settings at once, so the choice is kept even if the form closes
        ' right after.
        My.Settings.Save()

        'Смена специфичных языкозависимых настроек
        tsmiEn.Checked = False
        ' Both items are set explicitly, so exactly one is checked whatever state they were in
        ' before.
        tsmiRu.Checked = True

        'Вызов подпрограммы со всеми элементами управления формы "Конфигурация" Русский язык
        psRus()

        ' Phase 0 with a 60 ms interval replaces the 50/10 pair left by any earlier coefficient
        ' button press.
        iFazaKalibr = 0
        Me.Timer1.Interval = 60
    End Sub

    ''' <summary>
    ''' English counterpart with the same order of steps, storing "Eng" and calling psEng.
    ''' </summary>
    Private Sub tsmiEn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiEn.Click
        'Установка выбранного языка пункта English
        My.Settings.Language = "Eng"
        My.Settings.Save()

        'Смена специфичных языкозависимых настроек
        tsmiEn.Checked = True
        tsmiRu.Checked = False

        'Вызов подпрограммы со всеми элементами управления формы "Конфигурация" English
        psEng()

        iFazaKalibr = 0
        ' This interval is the same value the Russian handler sets, so the timer ends in the same
        ' state after either language switch.
        Me.Timer1.Interval = 60
    End Sub

    'Процедура смены языка интерфейса: Русский
    Private Sub psRus()

        'Text для контролов
        Me.НастройкиToolStripMenuItem.Text = "Настройки"
        ' Several controls get their Text more than once further down, and the later assignment
        ' wins. Keep the relative order of the blocks when editing.
        Me.tsmiCOMPort.Text = "Выбор COM порта"
        Me.СправкаToolStripMenuItem.Text = "Справка"
        Me.СправкаToolStripMenuItem1.Text = "Справка"
        Me.ОПрограммеToolStripMenuItem.Text = "О программе"
        ' Device info labels receive underscore placeholders, so any device data shown before the
        ' switch is replaced by blanks.
        Me.lbModel.Text = "Модель: " & "__________"
        Me.lbVerHard.Text = "Аппаратная версия: " & "____"
        Me.lbSerNom.Text = "Серийный номер: " & "__________"
        Me.lbVerFirm.Text = "Версия прошивки: " & "____"
        Me.lbDataKalibr.Text = "Дата изготовления: " & "__________"
        Me.lbVerProt.Text = "Версия протокола: " & "___"
        ' Label6 gets a fixed loader-version string rather than an underscore placeholder.
        Me.Label6.Text = "Версия загрузчика: " & "0,3"
        Me.TabPage1.Text = "Настройки"
        Me.TabPage2.Text = "Счетчики"
        Me.TabPage3.Text = "Значения"
        Me.TabPage4.Text = "Обновление/Восстановление"
        Me.TabPage5.Text = "Конфигурация"

        'вкладка НАСТРОЙКИ
        Me.GroupBox1.Text = "Основные настройки"
        Me.Label12.Text = "Объем нормированного импульса, мл"
        Me.cbTermoComp.Text = "Термокомпенсация"
        Me.Label13.Text = "Температура приведения, ⁰C"
        Me.Label14.Text = "Коефф. темпер. расширения"
        Me.Label24.Text = "Порог гидроудара, мл"
        Me.cbUpitPodtyachkaKLine.Text = "Включить подтягивание выхода к питанию"
        Me.cbInvPod.Text = "Изменить направление потока камеры подачи"
        Me.cbInvObr.Text = "Изменить направление потока камеры обратки"
        Me.cbSummPod.Text = "Вычитать объем камеры подачи из суммарного"
        Me.cbSummObr.Text = "Вычитать объем камеры обратки из суммарного"
        Me.GroupBox27.Text = "Цифровой выход"
        Me.cbReshimOmni.Text = "Не выдавать"
        Me.Label15.Text = "Режим автоматической выдачи данных: "
        Me.Label16.Text = "сек."
        Me.Label17.Text = "Интервал выдачи данных: "
        Me.Label18.Text = "Адрес СМТ"
        Me.Label19.Text = "Адрес прибора"
        Me.Label20.Text = "бод"
        Me.Label21.Text = "Скорость передачи данных: "
        Me.cbIgnorSMT.Text = "Игнорировать"
        Me.cbIgnorDUT.Text = "Игнорировать"
        'вкладка НАСТРОЙКИ
        Me.GroupBox2.Text = "Пороги режимов, л/ч"
        Me.GroupBox3.Text = "Камера подачи"
        Me.GroupBox4.Text = "Камера обратки"
        Me.GroupBox5.Text = "Разностный расход"

        Me.Label1.Text = "Холостой ход"
        Me.Label2.Text = "Накрутка"
        Me.Label3.Text = "Перегрузка"
        Me.Label4.Text = "Холостой ход"
        Me.Label7.Text = "Накрутка"
        Me.Label8.Text = "Перегрузка"
        Me.Label25.Text = "Холостой ход"
        Me.Label26.Text = "Накрутка"
        Me.Label27.Text = "Перегрузка"

        Me.GroupBox6.Text = "Коефф. корректировки"
        Me.GroupBox7.Text = "Разностный расход"
        Me.GroupBox8.Text = "Камера обратки"
        Me.GroupBox9.Text = "Камера подачи"
        Me.Label9.Text = "Холостой ход"
        Me.Label10.Text = "Перегрузка"
        Me.Label11.Text = "Номинальный"
        Me.Label28.Text = "Холостой ход"
        Me.Label29.Text = "Перегрузка"
        Me.Label30.Text = "Номинальный"
        Me.Label31.Text = "Холостой ход"
        Me.Label32.Text = "Перегрузка"
        Me.Label33.Text = "Номинальный"

        Me.btnSaveKonfig1.Text = "Сохранить конфигурацию"
        Me.btnSaveKonfig2.Text = "Сохранить конфигурацию"

        Me.GroupBox10.Text = "Значения калибровки"
        Me.GroupBox11.Text = "Камера подачи"
        Me.GroupBox12.Text = "Камера обратки"

        ' The status strip text is also reset by a language change.
        Me.tsslbStatus.Text = "Загрузка"

        'вкладка СЧЕТЧИКИ
        Me.GroupBox13.Text = "Камера подачи"
        Me.GroupBox14.Text = "Объем по режимам, л"
        Me.GroupBox16.Text = "Камера обратки"
        Me.GroupBox19.Text = "Разностные счетчики"

        ' All counter labels are reset to placeholders, so readings shown before the switch
        ' disappear from the volume, time and extra counters.
        Me.lbPodSumm.Text = "Суммарный объем: __________"
        Me.lbPodXX.Text = "Объем в режиме """ & "Холостой ход" & """: __________"
        Me.lbPodNom.Text = "Объем в режиме """ & "Номинальный" & """: __________"
        Me.lbPodPeregr.Text = "Объем в режиме """ & "Перегрузка" & """: __________"
        Me.lbPodNakr.Text = "Объем в режиме """ & "Накрутка" & """: __________"
        Me.GroupBox15.Text = "Время нахождения в режиме, ч"
        Me.lbPodSummTime.Text = "Общее время: __________"
        Me.lbPodXXTime.Text = "Время в режиме """ & "Холостой ход" & """: __________"
        Me.lbPodNomTime.Text = "Время в режиме """ & "Номинальный" & """: __________"
        Me.lbPodPeregrTime.Text = "Время в режиме """ & "Перегрузка" & """: __________"
        Me.lbPodNakrTime.Text = "Время в режиме """ & "Накрутка" & """: __________"

        Me.GroupBox18.Text = "Объем по режимам, л"
        Me.lbObrSumm.Text = "Суммарный объем: __________"
        Me.lbObrXX.Text = "Объем в режиме """ & "Холостой ход" & """: __________"
        Me.lbObrNom.Text = "Объем в режиме """ & "Номинальный" & """: __________"
        Me.lbObrPeregr.Text = "Объем в режиме """ & "Перегрузка" & """: __________"
        Me.lbObrNakr.Text = "Объем в режиме """ & "Накрутка" & """: __________"
        Me.GroupBox17.Text = "Время нахождения в режиме, ч"
        Me.lbObrSummTime.Text = "Общее время: __________"
        Me.lbObrXXTime.Text = "Время в режиме """ & "Холостой ход" & """: __________"
        Me.lbObrNomTime.Text = "Время в режиме """ & "Номинальный" & """: __________"
        Me.lbObrPeregrTime.Text = "Время в режиме """ & "Перегрузка" & """: __________"
        Me.lbObrNakrTime.Text = "Время в режиме """ & "Накрутка" & """: __________"

        Me.GroupBox21.Text = "Объем по режимам, л"
        Me.lbDifSumm.Text = "Суммарный объем: __________"
        Me.lbDifXX.Text = "Объем в режиме """ & "Холостой ход" & """: __________"
        Me.lbDifNom.Text = "Объем в режиме """ & "Номинальный" & """: __________"
        Me.lbDifPeregr.Text = "Объем в режиме """ & "Перегрузка" & """: __________"
        Me.lbDifNakr.Text = "Объем в режиме """ & "Накрутка" & """: __________"
        ' The difference group has a sixth mode line, negative, that the supply and return groups
        ' do not have.
        Me.lbDifOtr.Text = "Объем в режиме """ & "Отрицательный" & """: __________"
        Me.GroupBox20.Text = "Время нахождения в режиме, ч"
        Me.lbDifSummTime.Text = "Общее время: __________"
        Me.lbDifXXTime.Text = "Время в режиме """ & "Холостой ход" & """: __________"
        Me.lbDifNomTime.Text = "Время в режиме """ & "Номинальный" & """: __________"
        Me.lbDifPeregrTime.Text = "Время в режиме """ & "Перегрузка" & """: __________"
        Me.lbDifNakrTime.Text = "Время в режиме """ & "Накрутка" & """: __________"
        Me.lbDifOtrTime.Text = "Время в режиме """ & "Отрицательный" & """: __________"

        Me.btnResetCounters.Text = "Сбросить счетчики"

        Me.GroupBox22.Text = "Дополнительные счетчики"
        Me.lbWorkTime.Text = "Общее время работы: __________"
        Me.lbVmeshTime.Text = "Время в режиме """ & "Вмешательство" & """: __________"
        Me.lbVmeshInterfase.Text = "Вмешательство в интерфейс: __________"

        Me.lbTemperPod.Text = "Температура камеры подачи: _____"
        Me.lbTemperObr.Text = "Температура камеры обратки: _____"
        Me.lbVmeshetelstvoDat.Text = "Датчик вмешательства: _____"
        Me.lbReshimrabotyTek.Text = "Текущий режим работы: _____"

        'вкладка ЗНАЧЕНИЯ
        Me.cbSpeedPod.Text = "Скорость потока камеры подачи"
        Me.cbSpeedObr.Text = "Скорость потока камеры обратки"
        Me.cbSpeedDif.Text = "Скорость потока отбора"
        Me.cbObemDif.Text = "Накопленный объем"
        Me.btnEraseGrafiki.Text = "Очистить график"
        Me.GroupBox26.Text = "Настройка коэффициентов"
        Me.rbXXKoeff.Text = "ХХ"
        Me.rbNomKoeff.Text = "Номинальный"
        Me.rbPerKoeff.Text = "Перегрузка"
        Me.GroupBox23.Text = "Подача"
        Me.GroupBox24.Text = "Обратка"
        Me.GroupBox25.Text = "Отбор"
        'вкладка Обновление/Восстановление
        Me.btnUpdate.Text = "Обновление встроенного ПО"
        'вкладка Конфигурация
        Me.btnProdactionKonfig.Text = "Установить заводские настройки"

        'вкладка ЗНАЧЕНИЯ
        Me.DTPod.Columns(1).ColumnName = "Скорость, л/ч."
        ' Renames columns 1 and 2 of both DataTables, so each table must have at least three
        ' columns. psRus has no Try, so a bad index would surface in the menu click handler.
        Me.DTPod.Columns(2).ColumnName = "Объем, мл."
        Me.DTObr.Columns(1).ColumnName = "Скорость, л/ч."
        Me.DTObr.Columns(2).ColumnName = "Объем, мл."

        ' Relabels the four chart series and both axis titles. The left axis unit is set to liters
        ' per hour here and may be overridden by the gallons block.
        Me.Line1.Title = "Подача"
        Me.Line2.Title = "Обратка"
        Me.Line3.Title = "Отбор"
        Me.Line4.Title = "Объем"
        Me.TChart1.Axes.Left.Title.Text = "л/ч"
        Me.TChart1.Axes.Bottom.Title.Text = "c"

        Me.rbImpOUT.Text = "Импульсный выход"
        Me.cbOutNegativ.Text = "Инвертировать импульсный выход"
        Me.cbIndikaciyaImpOut.Text = "Индикация импульсного выхода"
        Me.btnReload.Text = "Перечитать данные"
        Me.cbSaveObem.Text = "Запоминать не выданный объем"
        Me.cbTerminator.Text = "Терминатор"
        Me.cbPodtyachka.Text = "Подтяжка RS485"
        Me.lbNumberEngineNMEA2000.Text = "Номер двигателя NMEA 2000:"

        Me.GroupBox28.Text = "Система мер"
        Me.rbLiters.Text = "Литры"
        Me.rbGallons.Text = "Галлоны"
        ' The gallon radio captions carry the conversion factors only as text. No conversion
        ' happens in this method.
        Me.rbGallonsUSA.Text = "Американский галлон = 3.78541 литра"
        Me.rbGallonsUK.Text = "Английский галлон = 4,5461 литра"

        ' Must run after the liter captions above so it can override them. When liters is
        ' selected, those captions stay. Only rbGallons is read, so the USA/UK sub-choice does not
        ' change any caption.
        If Me.rbGallons.Checked = True Then

            ' The pulse volume and water hammer threshold switch to milligallons, matching the
            ' milliliters used in the liter captions.
            Me.Label12.Text = "Объем нормированного импульса, мгал"
            Me.Label24.Text = "Порог гидроудара, мгал"
            Me.GroupBox2.Text = "Пороги режимов, гал/ч"
            Me.GroupBox14.Text = "Объем по режимам, гал"
            Me.GroupBox18.Text = "Объем по режимам, гал"
            Me.GroupBox21.Text = "Объем по режимам, гал"
            Me.TChart1.Axes.Left.Title.Text = "гал/ч"

        End If

        'Вкладка Переменные
        Me.TabPage2.Text = "Переменные"
        ' This block runs last and overwrites captions set earlier in the method. TabPage2
        ' "Счетчики" becomes "Переменные", and GroupBox19 and the three time groups switch to
        ' percent wording. Moving the block earlier would bring back the counter wording.
        Me.GroupBox19.Text = "Разница по камерам"
        Me.GroupBox15.Text = "Нахождения в режиме, %"
        ' The summary line refers to three modes, while the Накрутка line is still listed as its
        ' own entry.
        Me.lbPodSummTime.Text = "Суммарный по 3 режимам: __________"
        Me.lbPodXXTime.Text = "В режиме """ & "Холостой ход" & """: __________"
        Me.lbPodNomTime.Text = "В режиме """ & "Номинальный" & """: __________"
        Me.lbPodPeregrTime.Text = "В режиме """ & "Перегрузка" & """: __________"
        Me.lbPodNakrTime.Text = "В режиме """ & "Накрутка" & """: __________"


        ' The return channel gets the same percent wording as the supply channel above, replacing
        ' its hour-based captions.
        Me.GroupBox17.Text = "Нахождения в режиме, %"
        Me.lbObrSummTime.Text = "Суммарный по 3 режимам: __________"
        Me.lbObrXXTime.Text = "В режиме """ & "Холостой ход" & """: __________"
        Me.lbObrNomTime.Text = "В режиме """ & "Номинальный" & """: __________"
        Me.lbObrPeregrTime.Text = "В режиме """ & "Перегрузка" & """: __________"
        Me.lbObrNakrTime.Text = "В режиме """ & "Накрутка" & """: __________"


        ' The difference group keeps its extra negative-mode line in the percent wording as well.
        Me.GroupBox20.Text = "Нахождения в режиме, %"
        Me.lbDifSummTime.Text = "Суммарный по 3 режимам: __________"
        Me.lbDifXXTime.Text = "В режиме """ & "Холостой ход" & """: __________"
        Me.lbDifNomTime.Text = "В режиме """ & "Номинальный" & """: __________"
        Me.lbDifPeregrTime.Text = "В режиме """ & "Перегрузка" & """: __________"
        Me.lbDifNakrTime.Text = "В режиме """ & "Накрутка" & """: __________"
        Me.lbDifOtrTime.Text = "В режиме """ & "Отрицательный" & """: __________"

    End Sub

#End Region

End Class
