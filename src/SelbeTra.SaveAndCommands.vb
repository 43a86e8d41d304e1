' Builds the device's EEPROM and flash images from the two flow and volume tables and from the
' settings controls, and holds the UI handlers that drive the serial exchange. Most handlers only
' check input and then set the phase counter iFazaKalibr: 0 after a port opens, 200 or 600 to save
' settings, 300 for a firmware update and 400 for a factory reset. The exchange itself is left to
' the timer ticks, and Timer2 handles received K-Line data. The grid handlers edit the DTPod and
' DTObr tables, which psSborkaEEPROM later reads; bufferEEPROM, buffFlash and buffFileCOD are also
' shared with code outside these methods. User text is parsed in the current culture throughout,
' so decimal separators must match the system settings.
Imports System.Text
Imports System.IO.Ports

Partial Public Class SelbeTra
    Inherits Form

    ''' <summary>
    ''' The EEPROM image is rebuilt first because the copy below reads whatever bufferEEPROM holds
    ''' at that moment; calling the copy on its own would ship stale settings.
    ''' </summary>
    Private Sub psSborkaFLASH()

        psSborkaEEPROM()

        For i = 0 To 511
            buffFlash(i) = bufferEEPROM(i)
        Next
        ' Bytes 100 to 329, 230 in all, are then overwritten with 0xFF. psSborkaEEPROM writes
        ' nothing in that range, so this only replaces whatever bufferEEPROM held there before.
        For i = 0 To 229
            buffFlash(i + 100) = 255
        Next

    End Sub

    ''' <summary>
    ''' Multi-byte values are stored in BitConverter order, which puts the least significant byte
    ''' first on little-endian machines. Bit settings change one bit at a time, so bits the method
    ''' does not name keep their earlier values. If a control's text does not convert, the method
    ''' throws partway through and leaves the buffer partly updated.
    ''' </summary>
    Private Sub psSborkaEEPROM()
        ' Holds the four bytes of each converted value; for the 16-bit fields only its first two
        ' bytes are used.
        Dim masBytesUInt32(3) As Byte

        ' Each of the five rows i owns four-byte slots: the DTPod coefficient at i*4 (bytes 0–19)
        ' and the DTPod volume at i*4+20 (bytes 20–39). Some types also get DTObr values at i*4+40
        ' and i*4+60 (bytes 40–79). Column 1 holds the flow in l/h and column 2 the chamber volume
        ' in ml, as the grid prompts ask.
        For i = 0 To 4
            '-------------------------------ОМНИ -------------------------------------

            If (TipPribora = &H41) Or (TipPribora = &H42) Or (TipPribora = &H43) Or (TipPribora = &H44) Or (TipPribora = &H45) Or (TipPribora = &H46) Or (TipPribora = &H47) Or (TipPribora = &H48) Or (TipPribora = &H49) Or (TipPribora = &H31) Or (TipPribora = &H32) Or (TipPribora = &H33) Or (TipPribora = &H34) Or (TipPribora = &H35) Or (TipPribora = &H36) Or (TipPribora = &H37) Or (TipPribora = &H38) Or (TipPribora = &H39) Or (TipPribora = &H40) Or (TipPribora = &H30) Then
                '--Резонаторный (одно кольцо)
                masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(DTPod.Rows(i).Item(2) / 10 * (1179648 / DTPod.Rows(i).Item(1))))
            Else
                '--суммирующий
                masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(DTPod.Rows(i).Item(2) * 36000 / DTPod.Rows(i).Item(1)))
            End If

            ' Types 0x30–0x39 and 0x40–0x49 use volume/10 × 1179648/flow, and all other types use
            ' volume × 36000/flow. For 10 ml at 100 l/h the first gives 11796.48, which
            ' Convert.ToInt32 rounds to 11796; the second gives 3600. A flow of 0 makes the
            ' division or the conversion throw, which is why the grid handlers refuse 0 for the
            ' flow.
            bufferEEPROM(i * 4 + 0) = masBytesUInt32(0)
            bufferEEPROM(i * 4 + 1) = masBytesUInt32(1)
            bufferEEPROM(i * 4 + 2) = masBytesUInt32(2)
            bufferEEPROM(i * 4 + 3) = masBytesUInt32(3)

            ' The volume is stored as an Int32 in thousandths of a ml, so 10 ml becomes 10000.
            masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(DTPod.Rows(i).Item(2) * 1000))
            bufferEEPROM(i * 4 + 20) = masBytesUInt32(0)
            bufferEEPROM(i * 4 + 21) = masBytesUInt32(1)
            bufferEEPROM(i * 4 + 22) = masBytesUInt32(2)
            bufferEEPROM(i * 4 + 23) = masBytesUInt32(3)

            '--------------------------------------------------------
            If (TipPribora = &H11) Or (TipPribora = &H12) Or (TipPribora = &H13) Or (TipPribora = &H14) Or (TipPribora = &H15) Or (TipPribora = &H16) Or (TipPribora = &H17) Or (TipPribora = &H18) Or (TipPribora = &H19) Or (TipPribora = &H1A) Or (TipPribora = &H1B) Or (TipPribora = &H1C) Or (TipPribora = &H1D) Or (TipPribora = &H1E) Or (TipPribora = &H1F) Or (TipPribora = &H31) Or (TipPribora = &H32) Or (TipPribora = &H33) Or (TipPribora = &H34) Or (TipPribora = &H35) Or (TipPribora = &H36) Or (TipPribora = &H37) Or (TipPribora = &H38) Or (TipPribora = &H39) Or (TipPribora = &H3A) Or (TipPribora = &H3B) Or (TipPribora = &H3C) Or (TipPribora = &H3D) Or (TipPribora = &H3E) Or (TipPribora = &H3F) Or (TipPribora = &H10) Or (TipPribora = &H30) Then

                '---настройки Обратного ИПР только для существующих приборов

                If (TipPribora = &H31) Or (TipPribora = &H32) Or (TipPribora = &H33) Or (TipPribora = &H34) Or (TipPribora = &H35) Or (TipPribora = &H36) Or (TipPribora = &H37) Or (TipPribora = &H38) Or (TipPribora = &H39) Or (TipPribora = &H30) Then
                    '--Резонаторный (одно кольцо)
                    masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(DTObr.Rows(i).Item(2) / 10 * (1179648 / DTObr.Rows(i).Item(1))))
                Else
                    '--суммирующий
                    masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(DTObr.Rows(i).Item(2) * 36000 / DTObr.Rows(i).Item(1)))
                End If
                ' The reverse table is written only for types 0x10–0x1F and 0x30–0x3F; for all
                ' other types bytes 40–79 keep their earlier contents. Inside that set only
                ' 0x30–0x39 use the single-ring formula, so 0x10–0x1F and 0x3A–0x3F use volume ×
                ' 36000/flow.
                bufferEEPROM(i * 4 + 40) = masBytesUInt32(0)
                bufferEEPROM(i * 4 + 41) = masBytesUInt32(1)
                bufferEEPROM(i * 4 + 42) = masBytesUInt32(2)
                bufferEEPROM(i * 4 + 43) = masBytesUInt32(3)

                ' The reverse volume is stored in thousandths of a ml, the same scaling as the
                ' forward volume at bytes 20–39.
                masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(DTObr.Rows(i).Item(2) * 1000))
                bufferEEPROM(i * 4 + 60) = masBytesUInt32(0)
                bufferEEPROM(i * 4 + 61) = masBytesUInt32(1)
                bufferEEPROM(i * 4 + 62) = masBytesUInt32(2)
                bufferEEPROM(i * 4 + 63) = masBytesUInt32(3)
            End If

        Next

        '-------------------------------ОМНИ Дополнительные датчики скорости-------------------------------------
        '--0
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbPodNakr.Text))
        ' Nine 16-bit values fill bytes 80–97, starting right after the last table slot at 79.
        ' Only the low two bytes of each Int32 are kept, so 70000 is stored as 4464 and -1 as
        ' 65535. Text with a fraction makes Convert.ToInt32(String) throw.
        bufferEEPROM(4 * 4 + 64) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 65) = masBytesUInt32(1)
        '--1
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbPodPeregryz.Text))
        bufferEEPROM(4 * 4 + 66) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 67) = masBytesUInt32(1)
        '--2
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbPodXX.Text))
        bufferEEPROM(4 * 4 + 68) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 69) = masBytesUInt32(1)
        '--3
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbObrNakr.Text))
        bufferEEPROM(4 * 4 + 70) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 71) = masBytesUInt32(1)
        '--4
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbObrPeregryz.Text))
        bufferEEPROM(4 * 4 + 72) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 73) = masBytesUInt32(1)
        '--5
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbObrXX.Text))
        bufferEEPROM(4 * 4 + 74) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 75) = masBytesUInt32(1)
        '--6
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbDifNakr.Text))
        bufferEEPROM(4 * 4 + 76) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 77) = masBytesUInt32(1)
        '--7
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbDifPeregryz.Text))
        bufferEEPROM(4 * 4 + 78) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 79) = masBytesUInt32(1)
        '--8
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(cbDifXX.Text))
        bufferEEPROM(4 * 4 + 80) = masBytesUInt32(0)
        bufferEEPROM(4 * 4 + 81) = masBytesUInt32(1)


        '-------------------------------ОМНИ битовые настройки-------------------------------------

        '--0 бит - подтяжка входа КЛ 10кОм
        If (cbTerminator.Checked = True) Then
            ' Each setting either ORs its bit in or ANDs it out with the complementary mask, so
            ' repeating the build gives the same bytes for the same controls, whatever the byte
            ' held before.
            bufferEEPROM(333) = bufferEEPROM(333) Or &H1
        Else
            bufferEEPROM(333) = bufferEEPROM(333) And &HFE
        End If

        '--1 бит - одна кнопка
        If (cbPodtyachka.Checked = True) Then
            bufferEEPROM(333) = bufferEEPROM(333) Or &H2
        Else
            bufferEEPROM(333) = bufferEEPROM(333) And &HFD
        End If

        '--0 бит - выход КЛ
        If (rbKLineOUT.Checked = True) Then
            ' In byte 330 this code sets bits 0, 1 and 3–7 and never touches bit 2. It also leaves
            ' bits 0–3 of byte 332 and bits 3–7 of byte 333 as they were.
            bufferEEPROM(330) = bufferEEPROM(330) Or &H1
        Else
            bufferEEPROM(330) = bufferEEPROM(330) And &HFE
        End If

        '--1 бит - температурная компенсация
        If (cbTermoComp.Checked = True) Then
            bufferEEPROM(330) = bufferEEPROM(330) Or &H2
        Else
            bufferEEPROM(330) = bufferEEPROM(330) And &HFD
        End If

        '--3 бит - запоминать объёма
        If (cbSaveObem.Checked = True) Then
            bufferEEPROM(330) = bufferEEPROM(330) Or &H8
        Else
            bufferEEPROM(330) = bufferEEPROM(330) And &HF7
        End If

        '--7 бит - периодичность опроса подтяжки по входу КЛ
        If (cbUpitPodtyachkaKLine.Checked = True) Then
            ' Bit 7 of byte 330 is inverted: a checked box clears it and an unchecked box sets it.
            bufferEEPROM(330) = bufferEEPROM(330) And &H7F
        Else
            bufferEEPROM(330) = bufferEEPROM(330) Or &H80
        End If

        '--6 бит - выбор выхода RS232
        If (rbRS232.Checked = True) Then
            bufferEEPROM(330) = bufferEEPROM(330) Or &H40
        Else
            bufferEEPROM(330) = bufferEEPROM(330) And &HBF
        End If

        '--4 бит - выбор выход CAN NMEA2000
        If (rbCAN_NMEA2000.Checked = True) Then
            ' The CAN choice spans two bytes. Bit 4 of byte 330 is set for both NMEA2000 and
            ' J1939, and bit 2 of byte 333 tells them apart: set for NMEA2000, cleared for J1939.
            ' With neither chosen, both bits are cleared.
            bufferEEPROM(330) = bufferEEPROM(330) Or &H10
            bufferEEPROM(333) = bufferEEPROM(333) Or &H4
        ElseIf (rbCAN_J1939.Checked = True) Then
            bufferEEPROM(330) = bufferEEPROM(330) Or &H10
            bufferEEPROM(333) = bufferEEPROM(333) And &HFB
        Else
            bufferEEPROM(330) = bufferEEPROM(330) And &HEF
            bufferEEPROM(333) = bufferEEPROM(333) And &HFB
        End If

        '--5 бит - выход RS485
        If (rbRS485.Checked = True) Then
            bufferEEPROM(330) = bufferEEPROM(330) Or &H20
        Else
            bufferEEPROM(330) = bufferEEPROM(330) And &HDF
        End If

        '----------------------------------------------------------
        '--4 бит - выбор единиц измерения в галлонах
        If (rbGallons.Checked = True) Then
            bufferEEPROM(331) = bufferEEPROM(331) Or &H10
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &HEF
        End If

        '--5 бит - выбор единиц измерения в галлонах UK
        If (rbGallonsUK.Checked = True) Then
            bufferEEPROM(331) = bufferEEPROM(331) Or &H20
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &HDF
        End If
        '--6 бит - не учитывать выбросы SMT
        If (cbIgnorSMT.Checked = True) Then
            bufferEEPROM(331) = bufferEEPROM(331) Or &H40
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &HBF
        End If
        '--7 бит - не учитывать выбросы DUT
        If (cbIgnorDUT.Checked = True) Then
            bufferEEPROM(331) = bufferEEPROM(331) Or &H80
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &H7F
        End If
        '--4 бит - модель Line/Modbus на входе К-линии
        If (rbKline.Checked = True) Then
            bufferEEPROM(332) = bufferEEPROM(332) Or &H10
        Else
            bufferEEPROM(332) = bufferEEPROM(332) And &HEF
        End If

        '--5 бит - протокол ModBus
        If (cbModbus.Checked = True) Then
            bufferEEPROM(332) = bufferEEPROM(332) Or &H20
        Else
            bufferEEPROM(332) = bufferEEPROM(332) And &HDF
        End If

        '--6 бит - протокол Disel нарост. знач. на выходе.
        If (cbOutNegativ.Checked = True) Then
            bufferEEPROM(332) = bufferEEPROM(332) Or &H40
        Else
            bufferEEPROM(332) = bufferEEPROM(332) And &HBF
        End If

        '--7 бит - индикация импульсного выхода
        If (cbIndikaciyaImpOut.Checked = True) Then
            bufferEEPROM(332) = bufferEEPROM(332) Or &H80
        Else
            bufferEEPROM(332) = bufferEEPROM(332) And &H7F
        End If

        '--0 бит - разрешение лож.импульсов ДИСП
        If (cbInvPod.Checked = True) Then
            ' Bits 0–3 of byte 331 are written after bits 4–7. The order does not matter, because
            ' each step changes only its own bit.
            bufferEEPROM(331) = bufferEEPROM(331) Or &H1
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &HFE
        End If
        '--1 бит - разрешение лож.импульсов ОИПР
        If (cbInvObr.Checked = True) Then
            bufferEEPROM(331) = bufferEEPROM(331) Or &H2
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &HFD
        End If
        '--2 бит - Cуммирующий ДИСП
        If (cbSummPod.Checked = True) Then
            bufferEEPROM(331) = bufferEEPROM(331) Or &H4
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &HFB
        End If
        '--3 бит - Cуммирующий ОИПР
        If (cbSummObr.Checked = True) Then
            bufferEEPROM(331) = bufferEEPROM(331) Or &H8
        Else
            bufferEEPROM(331) = bufferEEPROM(331) And &HF7
        End If

        ' The value is stored times 1000 as an Int32 at bytes 334–337, so "2.5" gives 2500. CDbl
        ' parses with the current culture.
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(CDbl(cbNormImp.Text) * 1000))
        bufferEEPROM(334) = masBytesUInt32(0)
        bufferEEPROM(335) = masBytesUInt32(1)
        bufferEEPROM(336) = masBytesUInt32(2)
        bufferEEPROM(337) = masBytesUInt32(3)

        '-------------------------------ОМНИ Калибровка скорости-------------------------------------

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffPodXX.Text))
        ' Nine Single coefficients fill bytes 366–401 in the order Pod, Obr, Dif, each in the
        ' order XX, Nom, Peregr. Each one takes four bytes in IEEE 754 single-precision form, and
        ' Convert.ToSingle also parses with the current culture.
        bufferEEPROM(366) = masBytesUInt32(0)
        bufferEEPROM(367) = masBytesUInt32(1)
        bufferEEPROM(368) = masBytesUInt32(2)
        bufferEEPROM(369) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffPodNom.Text))
        bufferEEPROM(370) = masBytesUInt32(0)
        bufferEEPROM(371) = masBytesUInt32(1)
        bufferEEPROM(372) = masBytesUInt32(2)
        bufferEEPROM(373) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffPodPeregr.Text))
        bufferEEPROM(374) = masBytesUInt32(0)
        bufferEEPROM(375) = masBytesUInt32(1)
        bufferEEPROM(376) = masBytesUInt32(2)
        bufferEEPROM(377) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffObrXX.Text))
        bufferEEPROM(378) = masBytesUInt32(0)
        bufferEEPROM(379) = masBytesUInt32(1)
        bufferEEPROM(380) = masBytesUInt32(2)
        bufferEEPROM(381) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffObrNom.Text))
        bufferEEPROM(382) = masBytesUInt32(0)
        bufferEEPROM(383) = masBytesUInt32(1)
        bufferEEPROM(384) = masBytesUInt32(2)
        bufferEEPROM(385) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffObrPeregr.Text))
        bufferEEPROM(386) = masBytesUInt32(0)
        bufferEEPROM(387) = masBytesUInt32(1)
        bufferEEPROM(388) = masBytesUInt32(2)
        bufferEEPROM(389) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffDifXX.Text))
        bufferEEPROM(390) = masBytesUInt32(0)
        bufferEEPROM(391) = masBytesUInt32(1)
        bufferEEPROM(392) = masBytesUInt32(2)
        bufferEEPROM(393) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffDifNom.Text))
        bufferEEPROM(394) = masBytesUInt32(0)
        bufferEEPROM(395) = masBytesUInt32(1)
        bufferEEPROM(396) = masBytesUInt32(2)
        bufferEEPROM(397) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffDifPeregr.Text))
        bufferEEPROM(398) = masBytesUInt32(0)
        bufferEEPROM(399) = masBytesUInt32(1)
        bufferEEPROM(400) = masBytesUInt32(2)
        bufferEEPROM(401) = masBytesUInt32(3)
        '-------------------------------Температура и бак-------------------

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbKoeffTemperRash.Text))
        ' Two more Single values follow at bytes 402–409. This method leaves bytes 410–430 as they
        ' were.
        bufferEEPROM(402) = masBytesUInt32(0)
        bufferEEPROM(403) = masBytesUInt32(1)
        bufferEEPROM(404) = masBytesUInt32(2)
        bufferEEPROM(405) = masBytesUInt32(3)

        masBytesUInt32 = BitConverter.GetBytes(Convert.ToSingle(cbTemperPrived.Text))
        bufferEEPROM(406) = masBytesUInt32(0)
        bufferEEPROM(407) = masBytesUInt32(1)
        bufferEEPROM(408) = masBytesUInt32(2)
        bufferEEPROM(409) = masBytesUInt32(3)
        '---------------------------------Детектор гидроудара
        masBytesUInt32 = BitConverter.GetBytes(Convert.ToInt32(CDbl(cbGidroUdar.Text) * 1000))
        ' The threshold is stored times 1000 as a signed Int32. SaveKonfig refuses values above
        ' -30, so on that path the value is negative: -30 gives -30000, stored as the bytes D0 8A
        ' FF FF.
        bufferEEPROM(486) = masBytesUInt32(0)
        bufferEEPROM(487) = masBytesUInt32(1)
        bufferEEPROM(488) = masBytesUInt32(2)
        bufferEEPROM(489) = masBytesUInt32(3)
        '----------------------------------------------------------
        'Формат выдачи данных на выход К-линии и RS232
        bufferEEPROM(493) = bufferEEPROM(493) And &HFC

        ' Bits 0–1 of byte 493 were cleared just above and now select the format: 0 for binary, 1
        ' for none, 2 for symbolic. The text is compared only with the strings of the checked
        ' language. Text that matches neither leaves 0, the binary setting.
        If tsmiRu.Checked = True Then
            If cbReshimOmni.Text = "Выдавать в бинарном виде" Then
            End If
            If cbReshimOmni.Text = "Не выдавать" Then
                bufferEEPROM(493) = bufferEEPROM(493) Or &H1
            End If
            If cbReshimOmni.Text = "Выдавать в символьном виде" Then
                bufferEEPROM(493) = bufferEEPROM(493) Or &H2
            End If
        End If

        If tsmiEn.Checked = True Then
            If cbReshimOmni.Text = "To produce in a binary Type" Then
            End If
            If cbReshimOmni.Text = "Not to produce" Then
                bufferEEPROM(493) = bufferEEPROM(493) Or &H1
            End If
            If cbReshimOmni.Text = "To produce in a symbolic Type" Then
                bufferEEPROM(493) = bufferEEPROM(493) Or &H2
            End If
        End If

        'Интервал выдачи данных на выход К-линии и RS232
        Try
            ' Convert.ToByte rounds and throws above 255. The fallback Val reads only the leading
            ' number, so "12 s" gives 12. If the result is still outside 0–255, CByte throws, and
            ' the write phase in Timer1_Tick stops the save with a message.
            bufferEEPROM(492) = Convert.ToByte(Convert.ToDecimal(cbIntervalOmni.Text))
        Catch ex As Exception
            bufferEEPROM(492) = CByte(Val(cbIntervalOmni.Text))
        End Try
        '----------------------------------------------------------
        '----------------------------------------------------------
        'Номер двигателя в NMEA2000
        Try
            ' This uses the same parse as the interval: Convert.ToByte takes a rounded decimal,
            ' and on failure Val takes the leading number.
            bufferEEPROM(431) = Convert.ToByte(Convert.ToDecimal(cbNumberEngineNMEA2000.Text))
        Catch ex As Exception
            bufferEEPROM(431) = CByte(Val(cbNumberEngineNMEA2000.Text))
        End Try
        '----------------------------------------------------------

        'Адрес устройства DUT Omni
        Try
            bufferEEPROM(491) = Convert.ToByte(Convert.ToDecimal(cbAdrrDUT.Text))
        Catch ex As Exception
            bufferEEPROM(491) = CByte(Val(cbAdrrDUT.Text))
        End Try
        '----------------------------------------------------------

        'Адрес устройства СКРТ Omni
        Try
            ' Bytes 491 and 490 hold the two device addresses, and each is limited to 0–255 by the
            ' byte conversion.
            bufferEEPROM(490) = Convert.ToByte(Convert.ToDecimal(cbAdrrSKRT.Text))
        Catch ex As Exception
            bufferEEPROM(490) = CByte(Val(cbAdrrSKRT.Text))
        End Try
        '----------------------------------------------------------

        'Скорость канала
        Dim UintSpeed As UInt32
        Try
            ' The channel speed is parsed as a UInt32, so "9600" gives the bytes 80 25 00 00 at
            ' 494–497. A negative number fails both this conversion and the CUInt fallback.
            UintSpeed = Convert.ToUInt32(Convert.ToDecimal(cbSpeedOmni.Text))
        Catch ex As Exception
            UintSpeed = CUInt(Val(cbSpeedOmni.Text))
        End Try

        masBytesUInt32 = BitConverter.GetBytes(UintSpeed)
        bufferEEPROM(494) = masBytesUInt32(0)
        bufferEEPROM(495) = masBytesUInt32(1)
        bufferEEPROM(496) = masBytesUInt32(2)
        bufferEEPROM(497) = masBytesUInt32(3)
        '----------------------------------------------------------


    End Sub

    ''' <summary>
    ''' Keeps calling sPriemSoobsheniyKline for as long as sFormBufRXKline returns a nonzero value.
    ''' Everything it reports within one tick is handled in that tick, not one item per tick.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        While sFormBufRXKline() <> 0
            sPriemSoobsheniyKline()
        End While

    End Sub

    ''' <summary>
    ''' The prompt lists the port names separated by spaces and offers the last saved port as the
    ''' default. Cancel or an empty entry returns before the current port is touched.
    ''' </summary>
    Private Sub tsmiCOMPort_Click(sender As Object, e As EventArgs) Handles tsmiCOMPort.Click
        Dim portnames As String()
        portnames = SerialPort.GetPortNames()

        Dim COMPort = ""
        Dim sPortNas = ""

        For Each p As String In portnames
            COMPort = p
            sPortNas = sPortNas + COMPort + " "
        Next
        If tsmiRu.Checked = True Then
            COMPort = InputBox("Доступные порты: " + sPortNas, "Введите номер COM-порта", My.Settings.ComPortKLine)
        End If
        If tsmiEn.Checked = True Then
            COMPort = InputBox("Available Ports: " + sPortNas, "Enter COM Port Number", My.Settings.ComPortKLine)
        End If

        If COMPort = "" Then
            Exit Sub
        End If

        ' The port is closed first because SerialPort does not allow a new PortName while it is
        ' open.
        SerialPort1.Close()

        Try
            SerialPort1.PortName = COMPort
            SerialPort1.Open()
            ' The choice is saved only after Open succeeds, so a name that fails to open never
            ' replaces the stored one.
            My.Settings.ComPortKLine = COMPort
            My.Settings.Save()

            ' The phase counter goes back to 0 before the timers are enabled again on the new
            ' port.
            iFazaKalibr = 0

            Timer1.Enabled = True
            Timer2.Enabled = True

        Catch ex As Exception
            ' The port is closed now, so the timers stop as at a start whose port does not open.
            Timer1.Enabled = False
            Timer2.Enabled = False

            If tsmiRu.Checked = True Then
                MessageBox.Show("Ошибка открытия порта: " + SerialPort1.PortName + "! Выберите в настройках действующий COM порт!", "Ошибка!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If tsmiEn.Checked = True Then
                MessageBox.Show("Error opening COM Port: " + SerialPort1.PortName + "! Select the current COM Port in the Settings!", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try


    End Sub

    Private Sub btnEraseGrafiki_Click(sender As Object, e As EventArgs) Handles btnEraseGrafiki.Click
        Line1.Clear()
        Line2.Clear()
        Line3.Clear()
        Line4.Clear()
        iX = 0
    End Sub

    ''' <summary>
    ''' Grid 1 edits DTPod: column 1 takes a flow in l/h and column 2 a volume in ml, and other
    ''' columns ignore the double-click. A double-click on the header row has a RowIndex of -1, so
    ''' Rows(-1) throws and the catch ignores it.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        Dim s As String = ""

        Try

            If ((e.ColumnIndex = 1)) Then
                If tsmiRu.Checked = True Then
                    s = InputBox("Введите скорость потока л/ч", "Вод данных", "")
                End If
                If tsmiEn.Checked = True Then
                    s = InputBox("Enter the flow rate l/h", "Enter", "")
                End If
                ' Empty input (including Cancel) or text that is not a number makes
                ' Convert.ToDecimal throw, and the catch leaves the cell unchanged. A flow of 0,
                ' which the image build divides by, leaves it unchanged too.
                If Convert.ToDecimal(s) <> 0 Then DTPod.Rows(e.RowIndex).Item(e.ColumnIndex) = Convert.ToDecimal(s)
            End If
            If ((e.ColumnIndex = 2)) Then
                If tsmiRu.Checked = True Then
                    s = InputBox("Введите объем камеры в мл", "Вод данных", "")
                End If
                If tsmiEn.Checked = True Then
                    s = InputBox("Enter the Chamber Volume in ml", "Enter", "")
                End If
                ' Unlike the flow, a volume of 0 is accepted; it produces zero coefficients in the
                ' image build.
                DTPod.Rows(e.RowIndex).Item(e.ColumnIndex) = Convert.ToDecimal(s)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like the DataGridView1 handler but edits DTObr, which reaches bytes 40–79 of the
    ''' EEPROM image only for the types that write the reverse table.
    ''' </summary>
    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseDoubleClick
        Dim s As String = ""

        Try

            If ((e.ColumnIndex = 1)) Then
                If tsmiRu.Checked = True Then
                    s = InputBox("Введите скорость потока л/ч", "Вод данных", "")
                End If
                If tsmiEn.Checked = True Then
                    s = InputBox("Enter the flow rate l/h", "Enter", "")
                End If
                If Convert.ToDecimal(s) <> 0 Then DTObr.Rows(e.RowIndex).Item(e.ColumnIndex) = Convert.ToDecimal(s)
            End If
            If ((e.ColumnIndex = 2)) Then
                If tsmiRu.Checked = True Then
                    s = InputBox("Введите объем камеры в мл", "Вод данных", "")
                End If
                If tsmiEn.Checked = True Then
                    s = InputBox("Enter the Chamber Volume in ml", "Enter", "")
                End If
                DTObr.Rows(e.RowIndex).Item(e.ColumnIndex) = Convert.ToDecimal(s)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Checks the water-hammer threshold and the access code, then starts a save by setting the
    ''' phase counter. The EEPROM bytes are not built here.
    ''' </summary>
    Private Sub SaveKonfig()
        Dim s As String = ""
        ' A threshold of -30 or lower passes, so -30 is accepted and -25 is rejected. Text that is
        ' not a number makes CDbl throw here.
        If (CDbl(cbGidroUdar.Text) > -30) Then
            If tsmiRu.Checked = True Then
                MessageBox.Show("Ошибка значения порога гидроудара! Порог не может быть больше -30 мл.", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If tsmiEn.Checked = True Then
                MessageBox.Show("The error of water hammer threshold limit value! The threshold cannot be more than -30 ml.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Exit Sub
        End If

        If tsmiRu.Checked = True Then
            s = InputBox("Введите код доступа (предустановленный код доступа 1111)", "Вод кода доступа", "1111")
        End If
        If tsmiEn.Checked = True Then
            s = InputBox("Enter Access Code (default Access Code 1111)", "Enter", "1111")
        End If
        If s = "" Then
            Exit Sub
        End If
        Try
            ' Codes strictly between 0 and 10000 are accepted and rounded by CUInt. Zero,
            ' negatives, 10000 and above, and non-numeric text all end as 0, which the check below
            ' treats as a rejected password.
            If (CDbl(s) > 0) And (CDbl(s) < 10000) Then
                UserPassword = CUInt(s)
            Else
                UserPassword = 0
            End If
        Catch ex As Exception
            UserPassword = 0
        End Try
        If UserPassword = 0 Then
            If tsmiRu.Checked = True Then
                MessageBox.Show("Пароль не верен!", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If tsmiEn.Checked = True Then
                MessageBox.Show("Password incorrect!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        ' The type codes that take the single-ring formula in psSborkaEEPROM, 0x30–0x39 and
        ' 0x40–0x49, get phase 600; every other type gets phase 200.
        If ((TipPribora >= &H30) And (TipPribora <= &H39)) Or ((TipPribora >= &H40) And (TipPribora <= &H49)) Then
            iFazaKalibr = 600
        Else
            iFazaKalibr = 200
        End If

        Timer1.Interval = 100
    End Sub

    ''' <summary>
    ''' Loads a .cod or .cdc file into buffFileCOD and then sets update phase 300. Cancel leaves
    ''' FileName empty and returns, and a read error returns without a message.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click

        OpenFileDialog1.Filter = "cod files (*.cod)|*.cod|cdc files (*.cdc)|*.cdc"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        Try

            If OpenFileDialog1.FileName > "" Then
                buffFileCOD = My.Computer.FileSystem.ReadAllBytes(OpenFileDialog1.FileName)

                ' GetExtension keeps the letter case and the comparison is exact, so only a
                ' lower-case ".cdc" sets iFlagCDC; a file named "X.CDC" is treated as .cod.
                If (System.IO.Path.GetExtension(OpenFileDialog1.FileName) = ".cdc") Then
                    iFlagCDC = 1
                Else
                    iFlagCDC = 0
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' Files shorter than 4 bytes stop here. By this point buffFileCOD has already been
        ' replaced, but the button and counters are not yet changed.
        If buffFileCOD.Length < 4 Then
            Exit Sub
        End If

        rtbTemp.Text = "Load file: " & OpenFileDialog1.FileName & vbCrLf

        btnUpdate.Enabled = False

        ProgressBar1.Value = 0

        ' These counters and iError are reset before phase 300 is set, so the run does not begin
        ' with values from an earlier run.
        iIndexTRXOld = 0
        iIndexTRX = 0
        iKolBaitRX = 0
        iError = 0

        If tsmiRu.Checked = True Then
            rtbTemp.Text += "Обновление начнется в течении 10 - 15 секунд. Не отключайте прибор! При обновлении в ""мертвом режиме"" подключите прибор." & vbCrLf
        End If
        If tsmiEn.Checked = True Then
            rtbTemp.Text += "Updates will begin within 10 - 15 seconds. Do not disconnect the device! If you upgrade to the ""dead mode"" connect the device." & vbCrLf
        End If


        iFazaKalibr = 300      'Номер фазы обновления программы через К-Line


    End Sub

    ''' <summary>
    ''' Asks for confirmation and sets phase 400 on Yes. On No, or when neither language item is
    ''' checked and Result keeps its default, it returns without changes.
    ''' </summary>
    Private Sub btnProdactionKonfig_Click(sender As Object, e As EventArgs) Handles btnProdactionKonfig.Click
        Dim Result As DialogResult  'Объявляем переменную

        ' Выводим сообщение и присваиваем возвращаемое значение переменной Result           

        If tsmiRu.Checked = True Then
            Result = MessageBox.Show("Внимание! Все настройки датчика будут приведены к первоначальным! Счетчики обнулятся! Пароль будет изменен на предустановленный! Продолжить?",
                                              "Возврат к заводским настройкам", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        End If
        If tsmiEn.Checked = True Then
            Result = MessageBox.Show("Attention! All Sensor Settings will be Reset to the default! Counters will be Reset! A Password will be changed to a default! Continue?",
                                               "Return to default Settings", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        End If

        'Проверяем нажатие кнопки Yes/No       

        If Result = DialogResult.Yes Then
            iFazaKalibr = 400
        Else
            Exit Sub
        End If


    End Sub

End Class
