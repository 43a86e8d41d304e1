' Sets this form's captions to English and handles several buttons and radio buttons, judging by
' texts about supply and return chambers, volumes and flow rates. psEng rewrites menus, labels,
' group boxes, check boxes, table column names and chart titles in one pass, and a later block in
' it overwrites some earlier captions. The unit radio buttons swap ml/l and mgal/gal captions in
' Russian or English, depending on which language menu item is checked. btnReload clears the
' transfer buffers and device identity fields, and the counter radio buttons each call psVaribl
' with their own fixed argument.
Imports System.Threading
Imports System.IO.Ports
Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form

    'Диалог переопределяет метод Dispose формы, чтобы очистить список компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component list
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed component
            ' list is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms

    Private Sub psEng()
        НастройкиToolStripMenuItem.Text = "Settings"
        ' psEng only assigns Text or Title properties, so calling it again just rewrites the same
        ' strings; the unit-dependent captions also depend on rbGallons at the moment of the call.
        tsmiCOMPort.Text = "Select COM Port"

        СправкаToolStripMenuItem.Text = "Help"
        СправкаToolStripMenuItem1.Text = "Help"
        ОПрограммеToolStripMenuItem.Text = "About"

        ' The underscore runs are placeholders that stay visible until the device's identity
        ' values are written into these labels.
        lbModel.Text = "Model: __________"
        lbVerHard.Text = "Hardware Version: ____"
        lbSerNom.Text = "Serial Number: __________"
        lbVerFirm.Text = "Firmware Version: ____"
        lbDataKalibr.Text = "Date of Manufacture: __________"
        lbVerProt.Text = "Protocol Version: ___"
        ' The loader version here is a fixed literal with a comma decimal, not a value read from
        ' the device.
        Label6.Text = "Loader Version: 0,3"

        ' TabPage2 gets "Counters" here, but the second TabPage2 block near the end reassigns it
        ' to "Variables", so that later text is what shows.
        TabPage1.Text = "Settings"
        TabPage2.Text = "Counters"
        TabPage3.Text = "Values"
        TabPage4.Text = "Update/Recovery"
        TabPage5.Text = "Configuration"

        '''''''''''''''''''TabPage1''''''''''''''''''''''''''''''
        GroupBox1.Text = "Main Settings"
        ' Label12 and Label24 start with ml units; the rbGallons check further down replaces them
        ' with mgal when gallons are selected.
        Label12.Text = "Volume of normalized Pulse, ml"
        cbTermoComp.Text = "Temperature Compensation"
        Label13.Text = "Normal Temperature, ⁰C"
        Label14.Text = "Coefficient of Temperature Expansion"
        Label24.Text = "Hydraulic Impact Threshold, ml"
        cbUpitPodtyachkaKLine.Text = "Pull-up Resistor on Output "
        cbInvPod.Text = "Change the Direction of Supply Chamber Flow"
        cbInvObr.Text = "Change the Direction of Return Chamber Flow"
        cbSummPod.Text = "Subtract the Supply Chamber Volume from the Total One"
        cbSummObr.Text = "Subtract the Return Chamber Volume from the Total One"

        GroupBox27.Text = "Digital Output"
        Label15.Text = "Automatic Data Producing Mode: "
        cbReshimOmni.Text = "Not to produce"
        Label16.Text = "s."
        Label17.Text = "Data Producing Interval: "
        Label18.Text = "TMS Address"
        Label19.Text = "Device Address"
        Label20.Text = "baud"
        Label21.Text = "Data Transmission Speed: "
        cbIgnorSMT.Text = "Ignore"
        cbIgnorDUT.Text = "Ignore"

        GroupBox2.Text = "Thresholds of Modes, l/h"
        GroupBox3.Text = "Supply Chamber"
        GroupBox4.Text = "Return Chamber"
        GroupBox5.Text = "Subtractive Consumption"
        ' The three mode-threshold groups (supply, return, subtractive) each get the same three
        ' captions, in the same Idle, Cheat, Overload order.
        Label1.Text = "Idle"
        Label2.Text = "Cheat"
        Label3.Text = "Overload"
        Label4.Text = "Idle"
        Label7.Text = "Cheat"
        Label8.Text = "Overload"
        Label25.Text = "Idle"
        Label26.Text = "Cheat"
        Label27.Text = "Overload"

        GroupBox6.Text = "Conversion Factors"
        GroupBox7.Text = "Subtractive Consumption"
        GroupBox8.Text = "Return Chamber"
        GroupBox9.Text = "Supply Chamber"
        ' The conversion-factor groups use Idle, Overload, Nominal, a different set and order from
        ' the threshold groups above.
        Label9.Text = "Idle"
        Label10.Text = "Overload"
        Label11.Text = "Nominal"
        Label28.Text = "Idle"
        Label29.Text = "Overload"
        Label30.Text = "Nominal"
        Label31.Text = "Idle"
        Label32.Text = "Overload"
        Label33.Text = "Nominal"


        btnSaveKonfig1.Text = "Save Configuration"
        btnSaveKonfig2.Text = "Save Configuration"

        '''''''''''''''''''TabPage2''''''''''''''''''''''''''''''
        GroupBox10.Text = "Calibration Values "
        GroupBox11.Text = "Supply Chamber"
        GroupBox12.Text = "Return Chamber"
        ' The status strip text is reset here as well, so a status message showing at the time is
        ' replaced.
        tsslbStatus.Text = "Load"

        GroupBox13.Text = "Supply Chamber"
        GroupBox14.Text = "Volume acc. to Modes, l"
        GroupBox16.Text = "Return Chamber"
        GroupBox19.Text = "Subtractive Counters"

        lbPodSumm.Text = "Total Volume: __________"
        lbPodXX.Text = "Volume in the Mode ""Idle"": __________"
        lbPodNom.Text = "Volume in the Mode ""Nominal"": __________"
        lbPodPeregr.Text = "Volume in the Mode ""Overload"": __________"
        lbPodNakr.Text = "Volume in the Mode ""Cheat"": __________"

        ' GroupBox15 and the lbPod...Time labels are overwritten in the second TabPage2 block, so
        ' these "Time in the Mode, h" captions do not survive psEng.
        GroupBox15.Text = "Time in the Mode, h"
        lbPodSummTime.Text = "Total Time: __________"
        lbPodXXTime.Text = "Time in the Mode ""Idle"": __________"
        lbPodNomTime.Text = "Time in the Mode ""Nominal"": __________"
        lbPodPeregrTime.Text = "Time in the Mode ""Overload"": __________"
        lbPodNakrTime.Text = "Time in the Mode ""Cheat"": __________"

        GroupBox18.Text = "Volume acc. to Modes, l"
        lbObrSumm.Text = "Total Volume : __________"
        lbObrXX.Text = "Volume in the Mode ""Idle"": __________"
        lbObrNom.Text = "Volume in the Mode ""Nominal"": __________"
        lbObrPeregr.Text = "Volume in the Mode ""Overload"": __________"
        lbObrNakr.Text = "Volume in the Mode ""Cheat"": __________"

        GroupBox17.Text = "Time in the Mode, h"
        lbObrSummTime.Text = "Total Time: __________"
        lbObrXXTime.Text = "Time in the Mode ""Idle"": __________"
        lbObrNomTime.Text = "Time in the Mode ""Nominal"": __________"
        lbObrPeregrTime.Text = "Time in the Mode ""Overload"": __________"
        lbObrNakrTime.Text = "Time in the Mode ""Cheat"": __________"

        GroupBox21.Text = "Volume acc. to Modes, l"
        lbDifSumm.Text = "Total Volume : __________"
        lbDifXX.Text = "Volume in the Mode ""Idle"": __________"
        lbDifNom.Text = "Volume in the Mode ""Nominal"": __________"
        lbDifPeregr.Text = "Volume in the Mode ""Overload"": __________"
        lbDifNakr.Text = "Volume in the Mode ""Cheat"": __________"
        lbDifOtr.Text = "Volume in the Mode ""Negative"": __________"

        GroupBox20.Text = "Time in the Mode, h"
        lbDifSummTime.Text = "Total Time: __________"
        lbDifXXTime.Text = "Time in the Mode ""Idle"": __________"
        lbDifNomTime.Text = "Time in the Mode ""Nominal"": __________"
        lbDifPeregrTime.Text = "Time in the Mode ""Overload"": __________"
        lbDifNakrTime.Text = "Time in the Mode ""Cheat"": __________"
        lbDifOtrTime.Text = "Time in the Mode ""Negative"": __________"

        ' The counter-reset button is only renamed here; psEng changes no state.
        btnResetCounters.Text = "Counters Reset"

        GroupBox22.Text = "Additional Counters "
        lbWorkTime.Text = "Total Time of Work: __________"
        lbVmeshTime.Text = "Time in the Mode ""Intervention"": __________"
        lbVmeshInterfase.Text = "Intervention  in the Interface: __________"
        lbTemperPod.Text = "Temperature of Supply Chamber: _____"
        lbTemperObr.Text = "Temperature of Return Chamber: _____"
        lbVmeshetelstvoDat.Text = "Intervention Sensor: _____"
        lbReshimrabotyTek.Text = "Current Operation Mode: _____"

        cbSpeedPod.Text = "Flow Rate of Supply Chamber"
        cbSpeedObr.Text = "Flow Rate of Return Chamber"
        cbSpeedDif.Text = "Resulted Flow Rate"
        cbObemDif.Text = "Stored Volume"
        btnEraseGrafiki.Text = "Clear the Graph"
        GroupBox26.Text = "Setting of Coefficients"

        rbXXKoeff.Text = "Idle"
        rbNomKoeff.Text = "Nominal"
        rbPerKoeff.Text = "Overload"
        GroupBox23.Text = "Supply"
        GroupBox24.Text = "Return"
        GroupBox25.Text = "Extraction"
        btnUpdate.Text = "Firmware Update"
        btnProdactionKonfig.Text = "Settings default"

        '''''''''''''''''''TabPage3''''''''''''''''''''''''''''''
        DTPod.Columns(1).ColumnName = "Rate, l/h."
        DTPod.Columns(2).ColumnName = "Volume, ml."
        DTObr.Columns(1).ColumnName = "Rate, l/h."
        DTObr.Columns(2).ColumnName = "Volume, ml."
        ' Series titles name the chart legend entries for the four lines.
        Line1.Title = "Supply"
        Line2.Title = "Return"
        Line3.Title = "Extraction"
        Line4.Title = "Volume"
        ' The left axis starts as l/h and is switched to gal/h below only when rbGallons is
        ' checked.
        TChart1.Axes.Left.Title.Text = "l/h"
        TChart1.Axes.Bottom.Title.Text = "s"

        '''''''''''''''''''TabPage5''''''''''''''''''''''''''''''
        rbImpOUT.Text = "Pulse output"
        cbOutNegativ.Text = "Inverted Pulse Output"
        cbIndikaciyaImpOut.Text = "Pulse output indication"
        btnReload.Text = "Reread data"
        cbSaveObem.Text = "Remember not issued volume"
        cbTerminator.Text = "Termination"
        cbPodtyachka.Text = "Up line RS485"
        lbNumberEngineNMEA2000.Text = "Engine number NMEA 2000:"
        GroupBox28.Text = "Measurement"
        rbLiters.Text = "Liters"
        rbGallons.Text = "Gallons"
        ' The USA text uses a dot as the decimal separator while the UK text uses a comma.
        rbGallonsUSA.Text = "Gallons USA = 3.78541 liters"
        rbGallonsUK.Text = "Gallons UK = 4,5461 liters"

        ' Only rbGallons is tested here; rbGallonsUSA and rbGallonsUK leave the ml and l captions
        ' set above unchanged.
        If rbGallons.Checked = True Then
            Label12.Text = "Volume of normalized Pulse, mgal"
            Label24.Text = "Hydraulic Impact Threshold, mgal"

            GroupBox2.Text = "Thresholds of Modes, gal/h"
            GroupBox14.Text = "Volume acc. to Modes, gal"
            GroupBox18.Text = "Volume acc. to Modes, gal"
            GroupBox21.Text = "Volume acc. to Modes, gal"
            TChart1.Axes.Left.Title.Text = "gal/h"
        End If


        '''''''''''''''''''TabPage2''''''''''''''''''''''''''''''
        TabPage2.Text = "Variables"
        GroupBox19.Text = "The difference on chambers"
        GroupBox15.Text = "Finding of in the mode, %"

        lbPodSummTime.Text = "Summary 3 modes: __________"
        lbPodXXTime.Text = "In the Mode ""Idle"": __________"
        lbPodNomTime.Text = "In the Mode ""Nominal"": __________"
        lbPodPeregrTime.Text = "In the Mode ""Overload"": __________"
        lbPodNakrTime.Text = "In the Mode ""Cheat"": __________"

        GroupBox17.Text = "Finding of in the mode, %"
        lbObrSummTime.Text = "Summary 3 modes: __________"
        lbObrXXTime.Text = "In the Mode ""Idle"": __________"
        lbObrNomTime.Text = "In the Mode ""Nominal"": __________"
        lbObrPeregrTime.Text = "In the Mode ""Overload"": __________"
        lbObrNakrTime.Text = "In the Mode ""Cheat"": __________"

        GroupBox20.Text = "Finding of in the mode, %"
        lbDifSummTime.Text = "Summary 3 modes: __________"
        lbDifXXTime.Text = "In the Mode ""Idle"": __________"
        lbDifNomTime.Text = "In the Mode ""Nominal"": __________"
        lbDifPeregrTime.Text = "In the Mode ""Overload"": __________"
        lbDifNakrTime.Text = "In the Mode ""Cheat"": __________"
        lbDifOtrTime.Text = "In the Mode ""Negative"": __________"


    End Sub

    ''' <summary>
    ''' Copies the current iTekObem into iTekObemMinus; iTekObem itself is not changed by this
    ''' button.
    ''' </summary>
    Private Sub btnObnulit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObnulit.Click
        iTekObemMinus = iTekObem

    End Sub

    ''' <summary>
    ''' Both save buttons run the same SaveKonfig, so the result does not depend on which tab's
    ''' button was pressed.
    ''' </summary>
    Private Sub btnSaveKonfig2_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveKonfig2.Click
        SaveKonfig()
    End Sub

    Private Sub btnSaveKonfig1_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveKonfig1.Click
        SaveKonfig()
    End Sub

    ''' <summary>
    ''' The window's title, which SelbeTra_Shown sets to the program's name and version.
    ''' </summary>
    Private Sub ОПрограммеToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ОПрограммеToolStripMenuItem.Click
        ' Shows the form's current Text in a message box; no separate about text is built.
        MessageBox.Show(Text)
    End Sub

    ''' <summary>
    ''' Runs on every change of rbGallons' state, checking or unchecking, because rbGallons.Checked
    ''' is not tested.
    ''' </summary>
    Private Sub rbGallons_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbGallons.CheckedChanged
        ' The language comes from the menu items: if neither tsmiRu nor tsmiEn is checked nothing
        ' changes, and if both are checked the English block runs second and its texts win.
        If tsmiRu.Checked = True Then
            Label12.Text = "Объем нормированного импульса, мгал"
            Label24.Text = "Порог гидроудара, мгал"

            GroupBox2.Text = "Пороги режимов, гал/ч"
            GroupBox14.Text = "Объем по режимам, гал"
            GroupBox18.Text = "Объем по режимам, гал"
            GroupBox21.Text = "Объем по режимам, гал"
            TChart1.Axes.Left.Title.Text = "гал/ч"
        End If
        If tsmiEn.Checked = True Then
            Label12.Text = "Volume of normalized Pulse, mgal"
            Label24.Text = "Hydraulic Impact Threshold, mgal"

            GroupBox2.Text = "Thresholds of Modes, gal/h"
            GroupBox14.Text = "Volume acc. to Modes, gal"
            GroupBox18.Text = "Volume acc. to Modes, gal"
            GroupBox21.Text = "Volume acc. to Modes, gal"
            TChart1.Axes.Left.Title.Text = "gal/h"
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the gallons handler, restoring ml and l captions in the language picked by tsmiRu
    ''' or tsmiEn.
    ''' </summary>
    Private Sub rbLiters_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbLiters.CheckedChanged

        If tsmiRu.Checked = True Then
            Label12.Text = "Объем нормированного импульса, мл"
            Label24.Text = "Порог гидроудара, мл"

            GroupBox2.Text = "Пороги режимов, л/ч"
            GroupBox14.Text = "Объем по режимам, л"
            GroupBox18.Text = "Объем по режимам, л"
            GroupBox21.Text = "Объем по режимам, л"
            TChart1.Axes.Left.Title.Text = "л/ч"
        End If
        If tsmiEn.Checked = True Then
            Label12.Text = "Volume of normalized Pulse, ml"
            Label24.Text = "Hydraulic Impact Threshold, ml"

            GroupBox2.Text = "Thresholds of Modes, l/h"
            GroupBox14.Text = "Volume acc. to Modes, l"
            GroupBox18.Text = "Volume acc. to Modes, l"
            GroupBox21.Text = "Volume acc. to Modes, l"
            TChart1.Axes.Left.Title.Text = "l/h"
        End If

    End Sub

    ''' <summary>
    ''' Puts the communication state back to its starting point so that data is read again from
    ''' scratch: timer period, buffers, calibration phase, EEPROM read position and identity fields.
    ''' </summary>
    Private Sub btnReload_Click(sender As System.Object, e As System.EventArgs) Handles btnReload.Click

        ' The Interval is in milliseconds, so Timer1 ticks every 60 ms after this.
        Timer1.Interval = 60
        ' Array.Clear zeroes the elements but keeps each buffer's length, so code that indexes
        ' these buffers keeps working.
        Array.Clear(bufferTX, 0, bufferTX.Length) 'очищаем буфер передачи
        Array.Clear(bufferRX, 0, bufferRX.Length) 'очищаем буфер приема
        Array.Clear(bufferTXKline, 0, bufferTXKline.Length) 'очищаем буфер передачи
        Array.Clear(bufferRXWorkKline, 0, bufferRXWorkKline.Length) 'очищаем буфер приема 1
        Array.Clear(bufferRXKline, 0, bufferRXKline.Length) 'очищаем буфер приема 2
        ' Sets iFazaKalibr back to 0 together with the buffers, so the calibration step counter
        ' starts again.
        iFazaKalibr = 0


        Array.Clear(bufferEEPROM, 0, bufferEEPROM.Length)
        ' The EEPROM read position and count are reset together with bufferEEPROM being cleared.
        iAddrEEPROM = 1024 'адрес в EEPROM
        ikolEEPROM = 16

        Array.Clear(buffFlash, 0, buffFlash.Length)


        ' All identity fields go back to 0 and the last K-line message to an empty string, so data
        ' from the previous device does not stay around.
        strPriemPoslSoobchenieKline = ""
        NomerPriboraProduction = 0
        NomerPribora = 0
        TipPribora = 0
        VerHard = 0
        VerLoader = 0
        VerFirm = 0
        VerProt = 0
        VerConfig = 0

    End Sub


    ''' <summary>
    ''' Exceptions from psVaribl are caught and ignored, so a failure leaves the display as it was
    ''' with no message.
    ''' </summary>
    Private Sub rbUserCounters_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUserCounters.CheckedChanged
        Try
            ' CheckedChanged also fires on the button being unchecked; this test makes psVaribl
            ' run only for the newly selected option.
            If rbUserCounters.Checked = True Then
                psVaribl(97)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the user counters, passing 767 instead of 97.
    ''' </summary>
    Private Sub rbProdCounters_CheckedChanged(sender As Object, e As EventArgs) Handles rbProdCounters.CheckedChanged
        Try
            If rbProdCounters.Checked = True Then
                psVaribl(767)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again with 511; each of the three radio buttons sends its own fixed argument to
    ''' psVaribl.
    ''' </summary>
    Private Sub rbUserCounters2_CheckedChanged(sender As Object, e As EventArgs) Handles rbUserCounters2.CheckedChanged
        Try
            If rbUserCounters2.Checked = True Then
                psVaribl(511)
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
