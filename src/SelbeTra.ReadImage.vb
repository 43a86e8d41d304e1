' Unpacks a device configuration image held in the byte array bufferEEPROM into the form's tables,
' text boxes, check boxes and radio buttons. A flash image in buffFlash is first rearranged into
' the same layout, so both sources end up in one decoding routine. Multi-byte integers are read
' least-significant byte first. TipPribora selects which formula turns the stored values into the
' displayed column. The decoded flags are spread over bytes 330 to 333, and the routine finishes
' by calling psVaribl(97).
Imports System.Windows.Forms.LinkLabel
Imports System.IO.File
Imports System.IO.Ports
Imports System.Data.DataTable
Imports Microsoft.VisualBasic
Imports System

Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds bufferEEPROM from a flash image, then decodes it; bufferEEPROM must hold at least 512
    ''' bytes and buffFlash at least &amp;H1000 + 232.
    ''' </summary>
    Private Sub psRazborkaFLASH()
        Dim i As Int32
        ' Copies the first 512 flash bytes one-to-one, so offsets 0 to 97 and 330 to 511 keep
        ' their flash positions.
        For i = 0 To &H1FF
            bufferEEPROM(i) = buffFlash(i)

        Next

        ' Overwrites offsets 98 to 329 (232 bytes) with the block starting at flash offset &H1000;
        ' this has to run after the first loop or it would be overwritten again.
        For i = 0 To 231
            bufferEEPROM(98 + i) = buffFlash(&H1000 + i)
        Next
        ' Decoding runs only after both copies have finished, so it sees the merged layout.
        psRazborkaEEPROM()
    End Sub
    ''' <summary>
    ''' Reads fixed offsets of bufferEEPROM and writes the decoded values straight into the
    ''' controls; nothing is returned and the buffer is not changed.
    ''' </summary>
    Private Sub psRazborkaEEPROM()
        Try
            Dim i As Int32
            Dim j As UInteger
            ' Four-byte scratch array that BitConverter reads from offset 0 for each Single,
            ' UInt32 or Int32 field.
            Dim buffIntSingle(3) As Byte
            ' Five rows are filled in each of DTPod and DTObr, so both tables need at least five
            ' rows. Each row i uses four 32-bit words at offsets 4*i, 4*i+20, 4*i+40 and 4*i+60.
            For i = 0 To 4
                ' Assembles a little-endian UInt32 from the highest byte down: bytes 10 20 30 40
                ' at offsets 20..23 give &H40302010.
                j = bufferEEPROM(4 * i + 23)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 22)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 21)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 20)
                ' Shows the raw value divided by 1000 with "#.000": 2500 gives 2.500, and 500
                ' gives .500 because the # digit adds no leading zero.
                DTPod.Rows.Item(i).Item(2) = Format((j / 1000), "#.000")
                ' Same decoding for the DTObr row, from the word at 4*i+60.
                j = bufferEEPROM(4 * i + 63)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 62)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 61)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 60)
                DTObr.Rows.Item(i).Item(2) = Format((j / 1000), "#.000")
                ' The word at 4*i is the divisor for DTPod column 1; it is reused from column 2 as
                ' formatted text, not as the raw integer.
                j = bufferEEPROM(4 * i + 3)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 2)
                j = j << 8
                j = j + bufferEEPROM(4 * i + 1)
                j = j << 8
                j = j + bufferEEPROM(4 * i)
                ' Codes &H30 to &H39 and &H40 to &H49 use the scaled formula
                ' (col2/10)*(1179648/j). For example, col2 2.500 and j = 589824 give 0.25*2 = .5
                ' after "#.0".
                If TipPribora = &H41 Or TipPribora = &H42 Or TipPribora = &H43 Or TipPribora = &H44 Or TipPribora = &H45 Or TipPribora = &H46 Or TipPribora = &H47 Or TipPribora = &H48 Or TipPribora = &H49 Or TipPribora = &H31 Or TipPribora = &H32 Or TipPribora = &H33 Or TipPribora = &H34 Or TipPribora = &H35 Or TipPribora = &H36 Or TipPribora = &H37 Or TipPribora = &H38 Or TipPribora = &H39 Or TipPribora = &H40 Or TipPribora = &H30 Then
                    DTPod.Rows.Item(i).Item(1) = Format(((DTPod.Rows.Item(i).Item(2) / 10) * (1179648 / j)), "#.0")
                Else
                    ' All other codes use col2*36000/j. For example, col2 2.500 and j = 36000 give
                    ' 2.5.
                    DTPod.Rows.Item(i).Item(1) = Format(((DTPod.Rows.Item(i).Item(2) * 36000) / j), "#.0")
                End If
                ' DTObr column 1 is recalculated only for codes &H10 to &H1F and &H30 to &H3F. For
                ' any other code it keeps whatever it held before.
                If TipPribora = &H11 Or TipPribora = &H12 Or TipPribora = &H13 Or TipPribora = &H14 Or TipPribora = &H15 Or TipPribora = &H16 Or TipPribora = &H17 Or TipPribora = &H18 Or TipPribora = &H19 Or TipPribora = &H1A Or TipPribora = &H1B Or TipPribora = &H1C Or TipPribora = &H1D Or TipPribora = &H1E Or TipPribora = &H1F Or TipPribora = &H31 Or TipPribora = &H32 Or TipPribora = &H33 Or TipPribora = &H34 Or TipPribora = &H35 Or TipPribora = &H36 Or TipPribora = &H37 Or TipPribora = &H38 Or TipPribora = &H39 Or TipPribora = &H3A Or TipPribora = &H3B Or TipPribora = &H3C Or TipPribora = &H3D Or TipPribora = &H3E Or TipPribora = &H3F Or TipPribora = &H10 Or TipPribora = &H30 Then
                    j = bufferEEPROM(4 * i + 43)
                    j = j << 8
                    j = j + bufferEEPROM(4 * i + 42)
                    j = j << 8
                    j = j + bufferEEPROM(4 * i + 41)
                    j = j << 8
                    j = j + bufferEEPROM(4 * i + 40)
                    ' Within that set, only &H30 to &H39 use the scaled formula. Codes &H3A to
                    ' &H3F fall to the 36000 form, unlike the DTPod branch above.
                    If TipPribora = &H31 Or TipPribora = &H32 Or TipPribora = &H33 Or TipPribora = &H34 Or TipPribora = &H35 Or TipPribora = &H36 Or TipPribora = &H37 Or TipPribora = &H38 Or TipPribora = &H39 Or TipPribora = &H30 Then
                        DTObr.Rows.Item(i).Item(1) = Format(((DTObr.Rows.Item(i).Item(2) / 10) * (1179648 / j)), "#.0")
                    Else
                        DTObr.Rows.Item(i).Item(1) = Format(((DTObr.Rows.Item(i).Item(2) * 36000) / j), "#.0")
                    End If

                End If
            Next
            ' Nine 16-bit little-endian values at offsets 80 to 97, two bytes each, in the order
            ' Pod, Obr, Dif and, within each, Nakr, Peregryz, XX. Bytes 1 and 2 at 80/81 give 513.
            j = bufferEEPROM(81)
            j = j << 8
            j = j + bufferEEPROM(80)
            cbPodNakr.Text = j
            j = bufferEEPROM(83)
            j = j << 8
            j = j + bufferEEPROM(82)
            cbPodPeregryz.Text = j
            j = bufferEEPROM(85)
            j = j << 8
            j = j + bufferEEPROM(84)
            cbPodXX.Text = j

            j = bufferEEPROM(87)
            j = j << 8
            j = j + bufferEEPROM(86)
            cbObrNakr.Text = j
            j = bufferEEPROM(89)
            j = j << 8
            j = j + bufferEEPROM(88)
            cbObrPeregryz.Text = j
            j = bufferEEPROM(91)
            j = j << 8
            j = j + bufferEEPROM(90)
            cbObrXX.Text = j

            j = bufferEEPROM(93)
            j = j << 8
            j = j + bufferEEPROM(92)
            cbDifNakr.Text = j

            j = bufferEEPROM(95)
            j = j << 8
            j = j + bufferEEPROM(94)
            cbDifPeregryz.Text = j
            j = bufferEEPROM(97)
            j = j << 8
            j = j + bufferEEPROM(96)
            cbDifXX.Text = j

            ' Nine Single coefficients sit back to back from offset 366 to 401 in the same Pod,
            ' Obr, Dif order. BitConverter uses machine byte order, which matches the manual
            ' little-endian assembly on a little-endian machine.
            buffIntSingle(0) = bufferEEPROM(366)
            buffIntSingle(1) = bufferEEPROM(367)
            buffIntSingle(2) = bufferEEPROM(368)
            buffIntSingle(3) = bufferEEPROM(369)
            ' "###0.0####" always shows at least one decimal and at most five: 1.5 shows as 1.5
            ' and 0 as 0.0.
            cbKoeffPodXX.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(370)
            buffIntSingle(1) = bufferEEPROM(371)
            buffIntSingle(2) = bufferEEPROM(372)
            buffIntSingle(3) = bufferEEPROM(373)
            cbKoeffPodNom.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(374)
            buffIntSingle(1) = bufferEEPROM(375)
            buffIntSingle(2) = bufferEEPROM(376)
            buffIntSingle(3) = bufferEEPROM(377)
            cbKoeffPodPeregr.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(378)
            buffIntSingle(1) = bufferEEPROM(379)
            buffIntSingle(2) = bufferEEPROM(380)
            buffIntSingle(3) = bufferEEPROM(381)
            cbKoeffObrXX.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(382)
            buffIntSingle(1) = bufferEEPROM(383)
            buffIntSingle(2) = bufferEEPROM(384)
            buffIntSingle(3) = bufferEEPROM(385)
            cbKoeffObrNom.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(386)
            buffIntSingle(1) = bufferEEPROM(387)
            buffIntSingle(2) = bufferEEPROM(388)
            buffIntSingle(3) = bufferEEPROM(389)
            cbKoeffObrPeregr.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(390)
            buffIntSingle(1) = bufferEEPROM(391)
            buffIntSingle(2) = bufferEEPROM(392)
            buffIntSingle(3) = bufferEEPROM(393)
            cbKoeffDifXX.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(394)
            buffIntSingle(1) = bufferEEPROM(395)
            buffIntSingle(2) = bufferEEPROM(396)
            buffIntSingle(3) = bufferEEPROM(397)
            cbKoeffDifNom.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(398)
            buffIntSingle(1) = bufferEEPROM(399)
            buffIntSingle(2) = bufferEEPROM(400)
            buffIntSingle(3) = bufferEEPROM(401)
            cbKoeffDifPeregr.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            ' Offset 334 holds an unsigned count stored in thousandths, shown with three decimals.
            buffIntSingle(0) = bufferEEPROM(334)
            buffIntSingle(1) = bufferEEPROM(335)
            buffIntSingle(2) = bufferEEPROM(336)
            buffIntSingle(3) = bufferEEPROM(337)
            ' 12345 shows as 12.345.
            cbNormImp.Text = Format(BitConverter.ToUInt32(buffIntSingle, 0) / 1000, "###0.000")

            buffIntSingle(0) = bufferEEPROM(402)
            buffIntSingle(1) = bufferEEPROM(403)
            buffIntSingle(2) = bufferEEPROM(404)
            buffIntSingle(3) = bufferEEPROM(405)
            cbKoeffTemperRash.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            buffIntSingle(0) = bufferEEPROM(406)
            buffIntSingle(1) = bufferEEPROM(407)
            buffIntSingle(2) = bufferEEPROM(408)
            buffIntSingle(3) = bufferEEPROM(409)
            cbTemperPrived.Text = Format(BitConverter.ToSingle(buffIntSingle, 0), "###0.0####")

            ' Offset 486 is read as a signed Int32, so a negative stored value is shown with a
            ' minus sign after dividing by 1000.
            buffIntSingle(0) = bufferEEPROM(486)
            buffIntSingle(1) = bufferEEPROM(487)
            buffIntSingle(2) = bufferEEPROM(488)
            buffIntSingle(3) = bufferEEPROM(489)
            cbGidroUdar.Text = Format(BitConverter.ToInt32(buffIntSingle, 0) / 1000, "###0.000")

            ' Single-byte fields go to the text as their decimal value, 0 to 255.
            cbAdrrSKRT.Text = bufferEEPROM(490)
            cbAdrrDUT.Text = bufferEEPROM(491)
            cbIntervalOmni.Text = bufferEEPROM(492)
            cbNumberEngineNMEA2000.Text = bufferEEPROM(431)
            ' Only the two low bits of byte 493 select the mode text. Value 3 matches none of the
            ' three cases and leaves the previous text; the language menu item that is checked
            ' picks the wording.
            If (bufferEEPROM(493) And 3) = 0 Then
                If tsmiRu.Checked = True Then cbReshimOmni.Text = "Выдавать в бинарном виде"
                If tsmiEn.Checked = True Then cbReshimOmni.Text = "To produce in a binary Type"
            End If
            If (bufferEEPROM(493) And 3) = 1 Then
                If tsmiRu.Checked = True Then cbReshimOmni.Text = "Не выдавать"
                If tsmiEn.Checked = True Then cbReshimOmni.Text = "Not to produce"
            End If
            If (bufferEEPROM(493) And 3) = 2 Then
                If tsmiRu.Checked = True Then cbReshimOmni.Text = "Выдавать в символьном виде"
                If tsmiEn.Checked = True Then cbReshimOmni.Text = "To produce in a symbolic Type"
            End If
            buffIntSingle(0) = bufferEEPROM(494)
            buffIntSingle(1) = bufferEEPROM(495)
            buffIntSingle(2) = bufferEEPROM(496)
            buffIntSingle(3) = bufferEEPROM(497)

            ' "00" pads to at least two digits: 9 shows as 09, and 9600 stays 9600.
            cbSpeedOmni.Text = Format(BitConverter.ToUInt32(buffIntSingle, 0), "00")

            If (bufferEEPROM(333) And 1) <> 0 Then
                cbTerminator.Checked = True
            Else
                cbTerminator.Checked = False
            End If

            If (bufferEEPROM(333) And 2) <> 0 Then
                cbPodtyachka.Checked = True
            Else
                cbPodtyachka.Checked = False
            End If
            If (bufferEEPROM(330) And 1) <> 0 Then
                rbKLineOUT.Checked = True
            Else
                rbKLineOUT.Checked = False
            End If
            If (bufferEEPROM(332) And 64) <> 0 Then
                cbOutNegativ.Checked = True
            Else
                cbOutNegativ.Checked = False
            End If
            If (bufferEEPROM(332) And 128) <> 0 Then
                cbIndikaciyaImpOut.Checked = True
            Else
                cbIndikaciyaImpOut.Checked = False
            End If
            If (bufferEEPROM(330) And 2) <> 0 Then
                cbTermoComp.Checked = True
            Else
                cbTermoComp.Checked = False
            End If
            If (bufferEEPROM(330) And 8) <> 0 Then
                cbSaveObem.Checked = True
            Else
                cbSaveObem.Checked = False
            End If


            ' This bit is inverted: set means unchecked, clear means checked.
            If (bufferEEPROM(330) And &H80) <> 0 Then
                cbUpitPodtyachkaKLine.Checked = False
            Else
                cbUpitPodtyachkaKLine.Checked = True
            End If

            If (bufferEEPROM(331) And &H1) <> 0 Then
                cbInvPod.Checked = True
            Else
                cbInvPod.Checked = False
            End If
            If (bufferEEPROM(331) And &H2) <> 0 Then
                cbInvObr.Checked = True
            Else
                cbInvObr.Checked = False
            End If
            If (bufferEEPROM(331) And &H4) <> 0 Then
                cbSummPod.Checked = True
            Else
                cbSummPod.Checked = False
            End If
            If (bufferEEPROM(331) And &H8) <> 0 Then
                cbSummObr.Checked = True
            Else
                cbSummObr.Checked = False
            End If
            ' Bit &H10 of byte 330 enables CAN, and bit 4 of byte 333 then chooses NMEA2000 over
            ' J1939. With CAN off, both buttons are cleared.
            If (bufferEEPROM(330) And &H10) <> 0 Then
                If (bufferEEPROM(333) And &H4) <> 0 Then
                    rbCAN_J1939.Checked = False
                    rbCAN_NMEA2000.Checked = True
                Else
                    rbCAN_NMEA2000.Checked = False
                    rbCAN_J1939.Checked = True
                End If
            Else
                rbCAN_NMEA2000.Checked = False
                rbCAN_J1939.Checked = False
            End If

            If (bufferEEPROM(330) And &H20) <> 0 Then
                rbRS485.Checked = True
            Else
                rbRS485.Checked = False
            End If

            If (bufferEEPROM(330) And &H40) <> 0 Then
                rbRS232.Checked = True
            Else
                rbRS232.Checked = False
            End If
            ' Only the button matching the bit is set to checked; its partner is not cleared here.
            ' The same applies to the gallon type below.
            If (bufferEEPROM(331) And &H10) <> 0 Then
                rbGallons.Checked = True
            Else
                rbLiters.Checked = True
            End If

            If (bufferEEPROM(331) And &H20) <> 0 Then
                rbGallonsUK.Checked = True
            Else
                rbGallonsUSA.Checked = True
            End If

            If (bufferEEPROM(331) And &H40) <> 0 Then
                cbIgnorSMT.Checked = True
            Else
                cbIgnorSMT.Checked = False
            End If
            If (bufferEEPROM(331) And &H80) <> 0 Then
                cbIgnorDUT.Checked = True
            Else
                cbIgnorDUT.Checked = False
            End If

            If (bufferEEPROM(332) And &H10) <> 0 Then
                rbKline.Checked = True
            Else
                rbKline.Checked = False
            End If

            If (bufferEEPROM(332) And &H20) <> 0 Then
                cbModbus.Checked = True
            Else
                cbModbus.Checked = False
            End If
            ' The date text joins a 16-bit little-endian value from 460/461 with bytes 459 and
            ' 458, separated by dots: 233, 7, 5, 12 gives 2025.5.12. If neither language item is
            ' checked, the label is left unchanged.
            If tsmiRu.Checked = True Then lbDataKalibr.Text = "Дата изготовления: " + CStr(bufferEEPROM(461) * 256 + bufferEEPROM(460)) + "." + CStr(bufferEEPROM(459)) + "." + CStr(bufferEEPROM(458))
            If tsmiEn.Checked = True Then lbDataKalibr.Text = "Production Date: " + CStr(bufferEEPROM(461) * 256 + bufferEEPROM(460)) + "." + CStr(bufferEEPROM(459)) + "." + CStr(bufferEEPROM(458))
            ' Called only after every field has been decoded; an exception earlier skips it.
            psVaribl(97)
        Catch ex As Exception
            ' Any exception, such as a short buffer, an empty table row or a failed conversion,
            ' stops decoding at that point. Controls already set keep their new values.
            MessageBox.Show("Внимание! Произошла ошибка обработки данных. Переподключите датчик или сбросьте настройки на заводские.", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
