Imports Steema.TeeChart

Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form

    'Команда приемки сообщения
    Public Sub sPriemSoobsheniyKline()

        'Чтение статуса
        If bufferRXWorkKline(2) = &H80 Then
            ' Only bufferRXWorkKline is read below. Discarding the pending port input and clearing
            ' bufferRXKline(0) therefore does not affect the reply being parsed.
            SerialPort1.DiscardInBuffer()
            ' Element 0 of bufferRXKline is reset only in the &H80, &H94, &H92 and &H81 branches
            ' of this method. Every other reply code leaves both it and the port's pending input
            ' as they are.
            bufferRXKline(0) = 0
            ' The device number is assembled little-endian: byte 7 is the lowest byte and byte 10
            ' the highest. For example, bytes 7–10 equal to &H39, &H30, 0, 0 give &H3039 = 12345.
            ' UInt32 holds all four bytes without overflow. Each addition only fills the low 8
            ' bits left zero by the shift.
            Dim NomerPribor As UInt32
            'Номер прибора на ВВ
            NomerPribor = bufferRXWorkKline(10)
            ' Each shift by 8 moves the bytes gathered so far up one byte, and the next lower byte
            ' is then added. Tracing bytes 10, 9, 8 and 7 equal to 1, 2, 3 and 4, the value runs
            ' 1, &H100, &H102, &H10200, &H10203, &H1020300 and finally &H1020304.
            NomerPribor = NomerPribor << 8
            NomerPribor = NomerPribor + bufferRXWorkKline(9)
            NomerPribor = NomerPribor << 8
            NomerPribor = NomerPribor + bufferRXWorkKline(8)
            NomerPribor = NomerPribor << 8
            ' Byte 7 is added last with no shift after it, so it lands in bits 0 to 7 as the
            ' lowest byte.
            NomerPribor = NomerPribor + bufferRXWorkKline(7)
            ' The local is copied into the form-level NomerPribora only after all four bytes are
            ' in, so every serial-number label below uses the complete value. The local is then
            ' reused for the production number.
            NomerPribora = NomerPribor
            ' TipPribora selects the model text below. It also selects the pulse constant when
            ' later &H73 check-data replies are handled.
            TipPribora = bufferRXWorkKline(11)

            'Номер прибора на производство
            NomerPribor = bufferRXWorkKline(6)
            ' Byte 6 is assigned, not added to a shifted value, so no bits of the device number
            ' carry into the production number. Bytes 3 to 6 are combined with byte 3 lowest, in
            ' the same order as the device number.
            NomerPribor = NomerPribor << 8
            NomerPribor = NomerPribor + bufferRXWorkKline(5)
            NomerPribor = NomerPribor << 8
            NomerPribor = NomerPribor + bufferRXWorkKline(4)
            NomerPribor = NomerPribor << 8
            ' Byte 3 is added last, so it ends up as the lowest byte. For example, bytes 6, 5, 4
            ' and 3 equal to 0, 0, 1 and 2 give &H102 = 258.
            NomerPribor = NomerPribor + bufferRXWorkKline(3)
            ' The &H81 OnLine branch compares its bytes 3 to 6 against NomerPriboraProduction.
            ' Only after this assignment can an OnLine reply from the same device pass that check.
            NomerPriboraProduction = NomerPribor

            ' Version bytes are shown as (value + 9) / 10. For example, 11 gives 2.0. With "#.0",
            ' a value of 0 gives 0.9, which prints as ".9" with no leading digit.
            VerHard = bufferRXWorkKline(12)
            VerFirm = bufferRXWorkKline(13)
            ' VerProt is shown with the same (value + 9) / 10 rule as the hardware and firmware
            ' versions.
            VerProt = bufferRXWorkKline(14)
            ' VerConfig is stored from byte 15. Unlike the other three versions, this method
            ' writes no label from it.
            VerConfig = bufferRXWorkKline(15)
            ' The two language checks are independent. If both menu items are checked, the English
            ' text written second remains. If neither is checked, the labels keep their previous
            ' text. The status strings in strPriemPoslSoobchenieKline are set regardless of
            ' language.
            If tsmiRu.Checked = True Then
                ' The "/" operator returns a Double, so the tenths survive the division. For
                ' example, a hardware byte of 25 gives (25 + 9) / 10 = 3.4, shown as "3.4".
                lbVerHard.Text = "Аппаратная версия: " + Format((VerHard + 9) / 10, "#.0")
                ' For example, a firmware byte of 1 gives (1 + 9) / 10 = 1.0, shown as "1.0".
                lbVerFirm.Text = "Версия прошивки: " + Format((VerFirm + 9) / 10, "#.0")
                lbVerProt.Text = "Версия протокола: " + Format((VerProt + 9) / 10, "#.0")
            End If
            If tsmiEn.Checked = True Then
                ' Labels are written only while a reply is being handled. After the language menu
                ' changes, these labels keep their old language until the next &H80 reply arrives.
                lbVerHard.Text = "Hardware Version: " + Format((VerHard + 9) / 10, "#.0")
                lbVerFirm.Text = "Firmware Version: " + Format((VerFirm + 9) / 10, "#.0")
                lbVerProt.Text = "Protocol Version: " + Format((VerProt + 9) / 10, "#.0")
            End If


            ' The connected status is set before the type match. Only the final Else replaces it,
            ' so codes &H10, &H20, &H30 and &H40 still count as connected even though their model
            ' text reads as undefined.
            strPriemPoslSoobchenieKline = "Подключен датчик"
            ' Each recognised code sets the model text and a fixed serial-number prefix. The
            ' prefix is followed by NomerPribora padded to six digits. For example, prefix 20 and
            ' number 1234 give "20001234". Numbers above 999999 print in full, so more than six
            ' digits follow the prefix. Every code appears once, so the order of the branches does
            ' not change the result. Both language branches must be edited together when adding or
            ' changing a code.
            If TipPribora = &H10 Then
                ' Codes &H10, &H20, &H30 and &H40 print the same XX prefix as the final Else.
                ' Their serial text therefore matches that of an unrecognised code, and only the
                ' model text tells them apart.
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta Не определена!"
                    ' The "000000" format pads with leading zeros. For example, NomerPribora 42
                    ' gives "Серийный номер: XX000042".
                    lbSerNom.Text = "Серийный номер: XX" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta Not defined!"
                    lbSerNom.Text = "Serial Number: XX" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H30 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta A Не определена!"
                    ' This is the same XX-prefixed serial text as the &H10 branch. Only the model
                    ' name differs.
                    lbSerNom.Text = "Серийный номер: XX" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta A Not defined!"
                    lbSerNom.Text = "Serial Number: XX" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H20 Then
                If tsmiRu.Checked = True Then
                    ' The Direct placeholder code &H20 also keeps the connected status set before
                    ' the chain.
                    lbModel.Text = "Модель: Direct Не определена!"
                    lbSerNom.Text = "Серийный номер: XX" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct Not defined!"
                    lbSerNom.Text = "Serial Number: XX" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H40 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct A Не определена!"
                    lbSerNom.Text = "Серийный номер: XX" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct A Not defined!"
                    lbSerNom.Text = "Serial Number: XX" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H11 Then
                If tsmiRu.Checked = True Then
                    ' Codes &H11 to &H1C map to prefixes 20 to 31, rising by one with each code.
                    ' For example, &H15 comes four codes after &H11 and so gets prefix 24.
                    lbModel.Text = "Модель: Delta PN 100"
                    ' Prefix 20 with NomerPribora 7 gives "Серийный номер: 20000007", two prefix
                    ' digits followed by six padded digits.
                    lbSerNom.Text = "Серийный номер: 20" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN 100"
                    lbSerNom.Text = "Serial Number: 20" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H12 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta PN 250"
                    lbSerNom.Text = "Серийный номер: 21" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN 250"
                    lbSerNom.Text = "Serial Number: 21" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H13 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta PN 500"
                    lbSerNom.Text = "Серийный номер: 22" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN 500"
                    lbSerNom.Text = "Serial Number: 22" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H14 Then
                If tsmiRu.Checked = True Then
                    ' Code &H14 is three steps after &H11, so it gets prefix 23.
                    lbModel.Text = "Модель: Delta PN 100 I"
                    lbSerNom.Text = "Серийный номер: 23" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN 100 I"
                    lbSerNom.Text = "Serial Number: 23" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H15 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta PN 250 I"
                    lbSerNom.Text = "Серийный номер: 24" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN 250 I"
                    lbSerNom.Text = "Serial Number: 24" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H16 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta PN 500 I"
                    lbSerNom.Text = "Серийный номер: 25" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN 500 I"
                    lbSerNom.Text = "Serial Number: 25" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H17 Then
                If tsmiRu.Checked = True Then
                    ' Codes &H17 to &H1C continue the same step: &H17 gives 26 and &H1C gives 31.
                    lbModel.Text = "Модель: Delta RS 100"
                    lbSerNom.Text = "Серийный номер: 26" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS 100"
                    lbSerNom.Text = "Serial Number: 26" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H18 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta RS 250"
                    lbSerNom.Text = "Серийный номер: 27" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS 250"
                    lbSerNom.Text = "Serial Number: 27" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H19 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta RS 500"
                    lbSerNom.Text = "Серийный номер: 28" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS 500"
                    lbSerNom.Text = "Serial Number: 28" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H1A Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta RS 100 I"
                    lbSerNom.Text = "Серийный номер: 29" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS 100 I"
                    lbSerNom.Text = "Serial Number: 29" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H1B Then
                If tsmiRu.Checked = True Then
                    ' Code &H1B gives prefix 30. NomerPribora 1000000 here would print as
                    ' "301000000", because the padding only sets a minimum width.
                    lbModel.Text = "Модель: Delta RS 250 I"
                    lbSerNom.Text = "Серийный номер: 30" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS 250 I"
                    lbSerNom.Text = "Serial Number: 30" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H1C Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta RS 500 I"
                    lbSerNom.Text = "Серийный номер: 31" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS 500 I"
                    lbSerNom.Text = "Serial Number: 31" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H1D Then
                If tsmiRu.Checked = True Then
                    ' Codes &H1D to &H1F carry no numeric prefix. Their serial text begins with
                    ' three dashes, for example "---000123" for NomerPribora 123.
                    lbModel.Text = "Модель: Delta 100 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta 100 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H1E Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta 250 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta 250 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H1F Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta 500 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta 500 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H21 Then
                If tsmiRu.Checked = True Then
                    ' Codes &H21 to &H26 map to prefixes 13 to 18 in order, so &H24 gives 16.
                    lbModel.Text = "Модель: Direct PN 100"
                    lbSerNom.Text = "Серийный номер: 13" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN 100"
                    lbSerNom.Text = "Serial Number: 13" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H22 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct PN 250"
                    lbSerNom.Text = "Серийный номер: 14" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN 250"
                    lbSerNom.Text = "Serial Number: 14" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H23 Then
                If tsmiRu.Checked = True Then
                    ' Code &H23 gives prefix 15. NomerPribora 999999 reads "15999999", the largest
                    ' value that still fits the six padded digits.
                    lbModel.Text = "Модель: Direct PN 500"
                    lbSerNom.Text = "Серийный номер: 15" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN 500"
                    lbSerNom.Text = "Serial Number: 15" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H24 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct PN 100 I"
                    lbSerNom.Text = "Серийный номер: 16" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN 100 I"
                    lbSerNom.Text = "Serial Number: 16" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H25 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct PN 250 I"
                    lbSerNom.Text = "Серийный номер: 17" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN 250 I"
                    lbSerNom.Text = "Serial Number: 17" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H26 Then
                If tsmiRu.Checked = True Then
                    ' Code &H26 closes the run of two-digit Direct prefixes with 18.
                    lbModel.Text = "Модель: Direct PN 500 I"
                    lbSerNom.Text = "Серийный номер: 18" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN 500 I"
                    lbSerNom.Text = "Serial Number: 18" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H27 Then
                If tsmiRu.Checked = True Then
                    ' Codes &H27 to &H29 use the three-digit prefixes 116 to 118. The serial text
                    ' then has nine digits, for example "116000007" for NomerPribora 7.
                    lbModel.Text = "Модель: Direct 100 I"
                    lbSerNom.Text = "Серийный номер: 116" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct 100 I"
                    lbSerNom.Text = "Serial Number: 116" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H28 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct 250 I"
                    lbSerNom.Text = "Серийный номер: 117" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct 250 I"
                    lbSerNom.Text = "Serial Number: 117" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H29 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct 500 I"
                    lbSerNom.Text = "Серийный номер: 118" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct 500 I"
                    lbSerNom.Text = "Serial Number: 118" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H2A Then
                If tsmiRu.Checked = True Then
                    ' Codes &H2A to &H2C map to 130 to 132, and &H2D to &H2F map to 136 to 138.
                    ' Prefixes 133 to 135 belong to the Direct CAN codes &H4A to &H4C further
                    ' down.
                    lbModel.Text = "Модель: Direct RS 100"
                    lbSerNom.Text = "Серийный номер: 130" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS 100"
                    lbSerNom.Text = "Serial Number: 130" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H2B Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct RS 250"
                    lbSerNom.Text = "Серийный номер: 131" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS 250"
                    lbSerNom.Text = "Serial Number: 131" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H2C Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct RS 500"
                    lbSerNom.Text = "Серийный номер: 132" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS 500"
                    lbSerNom.Text = "Serial Number: 132" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H2D Then
                If tsmiRu.Checked = True Then
                    ' Code &H2D gives prefix 136, so NomerPribora 50 reads "136000050".
                    lbModel.Text = "Модель: Direct RS 100 I"
                    lbSerNom.Text = "Серийный номер: 136" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS 100 I"
                    lbSerNom.Text = "Serial Number: 136" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H2E Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct RS 250 I"
                    lbSerNom.Text = "Серийный номер: 137" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS 250 I"
                    lbSerNom.Text = "Serial Number: 137" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H2F Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct RS 500 I"
                    lbSerNom.Text = "Серийный номер: 138" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS 500 I"
                    lbSerNom.Text = "Serial Number: 138" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H31 Then
                If tsmiRu.Checked = True Then
                    ' Codes &H31 to &H33 map to prefixes 153 to 155. The Delta CAN codes &H3A to
                    ' &H3C continue with 156 to 158.
                    lbModel.Text = "Модель: Delta A 100 I"
                    lbSerNom.Text = "Серийный номер: 153" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta A 100 I"
                    lbSerNom.Text = "Serial Number: 153" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H32 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta A 250 I"
                    lbSerNom.Text = "Серийный номер: 154" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta A 250 I"
                    lbSerNom.Text = "Serial Number: 154" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H33 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta A 500 I"
                    lbSerNom.Text = "Серийный номер: 155" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta A 500 I"
                    lbSerNom.Text = "Serial Number: 155" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H34 Then
                If tsmiRu.Checked = True Then
                    ' Codes &H34 to &H39 all print the dash prefix, so for these types the serial
                    ' text shows only NomerPribora after "---".
                    lbModel.Text = "Модель: Delta PN A 100 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN A 100 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H35 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta PN A 250 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN A 250 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H36 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta PN A 500 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta PN A 500 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H37 Then
                If tsmiRu.Checked = True Then
                    ' Code &H37 uses the dash prefix like the rest of &H34 to &H39, even though
                    ' the RS codes &H17 to &H1C have numeric prefixes.
                    lbModel.Text = "Модель: Delta RS A 100 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS A 100 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H38 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta RS A 250 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS A 250 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H39 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta RS A 500 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta RS A 500 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H41 Then
                If tsmiRu.Checked = True Then
                    ' Codes &H41 to &H43 map to prefixes 44 to 46, and &H44 to &H46 map to 144 to
                    ' 146. Codes &H47 to &H49 print the dash prefix.
                    lbModel.Text = "Модель: Direct A 100 I"
                    lbSerNom.Text = "Серийный номер: 44" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct A 100 I"
                    lbSerNom.Text = "Serial Number: 44" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H42 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct A 250 I"
                    lbSerNom.Text = "Серийный номер: 45" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct A 250 I"
                    lbSerNom.Text = "Serial Number: 45" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H43 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct A 500 I"
                    lbSerNom.Text = "Серийный номер: 46" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct A 500 I"
                    lbSerNom.Text = "Serial Number: 46" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H44 Then
                If tsmiRu.Checked = True Then
                    ' Code &H44 gives prefix 144, so NomerPribora 12 reads "144000012".
                    lbModel.Text = "Модель: Direct PN A 100 I"
                    lbSerNom.Text = "Серийный номер: 144" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN A 100 I"
                    lbSerNom.Text = "Serial Number: 144" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H45 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct PN A 250 I"
                    lbSerNom.Text = "Серийный номер: 145" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN A 250 I"
                    lbSerNom.Text = "Serial Number: 145" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H46 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct PN A 500 I"
                    lbSerNom.Text = "Серийный номер: 146" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct PN A 500 I"
                    lbSerNom.Text = "Serial Number: 146" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H47 Then
                If tsmiRu.Checked = True Then
                    ' Code &H47 is the first of the three Direct RS A codes, and all three print
                    ' "---" before the padded number.
                    lbModel.Text = "Модель: Direct RS A 100 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS A 100 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H48 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct RS A 250 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS A 250 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H49 Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct RS A 500 I"
                    lbSerNom.Text = "Серийный номер: ---" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct RS A 500 I"
                    lbSerNom.Text = "Serial Number: ---" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H3C Then
                If tsmiRu.Checked = True Then
                    ' The Delta CAN codes are tested from &H3C down to &H3A, giving prefixes 158,
                    ' 157 and 156. Codes &H3F down to &H3D then give 34, 33 and 32.
                    lbModel.Text = "Модель: Delta CAN 500"
                    lbSerNom.Text = "Серийный номер: 158" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta CAN 500"
                    lbSerNom.Text = "Serial Number: 158" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H3B Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta CAN 250"
                    lbSerNom.Text = "Серийный номер: 157" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta CAN 250"
                    lbSerNom.Text = "Serial Number: 157" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H3A Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta CAN 100"
                    lbSerNom.Text = "Серийный номер: 156" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta CAN 100"
                    lbSerNom.Text = "Serial Number: 156" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H3F Then
                If tsmiRu.Checked = True Then
                    ' Code &H3F gives prefix 34, a two-digit prefix, unlike the three-digit
                    ' prefixes of &H3A to &H3C.
                    lbModel.Text = "Модель: Delta CAN 500 I"
                    lbSerNom.Text = "Серийный номер: 34" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta CAN 500 I"
                    lbSerNom.Text = "Serial Number: 34" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H3E Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta CAN 250 I"
                    lbSerNom.Text = "Серийный номер: 33" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta CAN 250 I"
                    lbSerNom.Text = "Serial Number: 33" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H3D Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Delta CAN 100 I"
                    lbSerNom.Text = "Серийный номер: 32" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Delta CAN 100 I"
                    lbSerNom.Text = "Serial Number: 32" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H4C Then
                If tsmiRu.Checked = True Then
                    ' The Direct CAN codes &H4C down to &H4A give prefixes 135 to 133, and &H4F
                    ' down to &H4D give 125 to 123.
                    lbModel.Text = "Модель: Direct CAN 500"
                    lbSerNom.Text = "Серийный номер: 135" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct CAN 500"
                    lbSerNom.Text = "Serial Number: 135" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H4B Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct CAN 250"
                    lbSerNom.Text = "Серийный номер: 134" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct CAN 250"
                    lbSerNom.Text = "Serial Number: 134" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H4A Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct CAN 100"
                    lbSerNom.Text = "Серийный номер: 133" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct CAN 100"
                    lbSerNom.Text = "Serial Number: 133" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H4F Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct CAN 500 I"
                    lbSerNom.Text = "Серийный номер: 125" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct CAN 500 I"
                    lbSerNom.Text = "Serial Number: 125" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H4E Then
                If tsmiRu.Checked = True Then
                    lbModel.Text = "Модель: Direct CAN 250 I"
                    lbSerNom.Text = "Серийный номер: 124" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct CAN 250 I"
                    lbSerNom.Text = "Serial Number: 124" + Format(NomerPribora, "000000")
                End If
            ElseIf TipPribora = &H4D Then
                If tsmiRu.Checked = True Then
                    ' Code &H4D gives prefix 123, so NomerPribora 1 reads "123000001".
                    lbModel.Text = "Модель: Direct CAN 100 I"
                    lbSerNom.Text = "Серийный номер: 123" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Direct CAN 100 I"
                    lbSerNom.Text = "Serial Number: 123" + Format(NomerPribora, "000000")
                End If
            Else
                If tsmiRu.Checked = True Then
                    ' Any value not listed above lands here, for example 0, &H50 or &HFF.
                    lbModel.Text = "Модель: Не определена!"
                    ' This uses the same XX prefix and padding as codes &H10, &H20, &H30 and &H40.
                    lbSerNom.Text = "Серийный номер: XX" + Format(NomerPribora, "000000")
                End If
                If tsmiEn.Checked = True Then
                    lbModel.Text = "Model: Not defined!"
                    lbSerNom.Text = "Serial Number: XX" + Format(NomerPribora, "000000")
                End If
                ' Only a code matched by no branch changes the status to the not-determined
                ' message.
                strPriemPoslSoobchenieKline = "Датчик не определен"
            End If
        End If

        'Чтение EEPROM
        If bufferRXWorkKline(2) = &H93 Then
            ' The EEPROM read reply carries the start address in bytes 3 (low) and 4 (high), the
            ' byte count in byte 5 and the data from byte 6. For example, bytes 3 and 4 equal to
            ' &H10 and &H02 give &H0210 = 528.
            Dim iAdrBufEE, iAdr, iCountByte As Integer
            ' The start address is rebuilt low byte first. iAddrEEPROM is not set in this method,
            ' so it must already hold the address of the outstanding request for the check below
            ' to pass.
            iAdrBufEE = bufferRXWorkKline(3) + bufferRXWorkKline(4) * 256
            ' iCountByte sets how many reply bytes, counted from byte 6, are copied.
            ' bufferRXWorkKline must therefore hold at least 6 + iCountByte elements.
            iCountByte = bufferRXWorkKline(5)
            ' Data is stored only when the echoed address equals iAddrEEPROM. Otherwise
            ' bufferEEPROM is left untouched and only the mismatch message is set.
            If iAdrBufEE = iAddrEEPROM Then
                ' Address a takes reply byte a - start + 6. For example, start 528 with count 4
                ' fills bufferEEPROM(528) to (531) from reply bytes 6 to 9. A count of 0 stores
                ' nothing but still reports success.
                For iAdr = iAdrBufEE To iAdrBufEE + iCountByte - 1
                    ' bufferEEPROM is indexed by the device address itself, not by an offset from
                    ' the start. No Try surrounds this loop, so an address at or past the end of
                    ' the buffer raises an exception to the caller.
                    bufferEEPROM(iAdr) = bufferRXWorkKline(iAdr - iAdrBufEE + 6)
                Next
                ' The success text is set after the loop, so it appears only once every byte has
                ' been stored.
                strPriemPoslSoobchenieKline = "Прочитаны данные EEPROM"
            Else
                strPriemPoslSoobchenieKline = "Прочитаные данные EEPROM не те!"
            End If
        End If

        ' The acknowledgement is first assumed to be a success. The address check and then the
        ' protection check overwrite it in that order. If both fail, the write-protection message
        ' is the one that remains.
        If bufferRXWorkKline(2) = &H94 Then
            ' The EEPROM write acknowledgement drops pending port input, as the &H80, &H81 and
            ' &H92 replies do. The &H93 and &H90 read replies do not.
            SerialPort1.DiscardInBuffer()
            bufferRXKline(0) = 0
            strPriemPoslSoobchenieKline = "Записаны данные EEPROM"
            ' The echoed address is rebuilt as byte 3 plus byte 4 times 256, the same rule the
            ' read replies use. For example, bytes &H00 and &H01 give 256, which must equal
            ' iAddrEEPROM.
            If Not ((bufferRXWorkKline(3) + bufferRXWorkKline(4) * 256) = iAddrEEPROM) Then
                strPriemPoslSoobchenieKline = "Ошибка адреса записи в EEPROM!"
            End If
            ' A zero in byte 5 is taken as the device refusing the write. Any nonzero value counts
            ' as written.
            If bufferRXWorkKline(5) = 0 Then
                strPriemPoslSoobchenieKline = "Установлена защита от записи в EEPROM!"
            End If

        End If

        'Чтение FLASH
        If bufferRXWorkKline(2) = &H90 Then
            ' The FLASH read uses the same layout and the same iAddrEEPROM check as the EEPROM
            ' read.
            Dim iAdrBufEE, iAdr, iCountByte As Integer
            ' These Dim statements sit inside the If block. They are new locals that share only
            ' their names with the EEPROM block above, so no value carries over.
            iAdrBufEE = bufferRXWorkKline(3) + bufferRXWorkKline(4) * 256
            iCountByte = bufferRXWorkKline(5)
            If iAdrBufEE = iAddrEEPROM Then
                ' For example, a start of &HD010 with a count of 3 fills buffFlash(&H10) to
                ' buffFlash(&H12) from reply bytes 6 to 8.
                For iAdr = iAdrBufEE To iAdrBufEE + iCountByte - 1
                    ' buffFlash index 0 corresponds to device address &HD000. For example, address
                    ' &HD010 is stored at buffFlash(&H10). The requested range must therefore
                    ' start at &HD000 or above for the index to fall inside the buffer. This block
                    ' has no Try, so an out-of-range index reaches the caller.
                    buffFlash(iAdr - &HD000) = bufferRXWorkKline(iAdr - iAdrBufEE + 6)
                Next
                ' As with EEPROM, the success text follows the loop, so it is set only when every
                ' byte was copied.
                strPriemPoslSoobchenieKline = "Прочитаны данные FLASH"
            Else
                strPriemPoslSoobchenieKline = "Прочитаные данные FLASH не те!"
            End If
        End If

        'Стирание FLASH
        If bufferRXWorkKline(2) = &H91 Then
            ' The erase reply is judged only by the echoed address in bytes 3 and 4. No other byte
            ' is read.
            Dim iAdrBufEE As Integer
            ' The erase check uses the same expected address, iAddrEEPROM, as the reads and
            ' writes. For example, bytes &H00 and &HD0 give &HD000, which must equal iAddrEEPROM
            ' for the erased text.
            iAdrBufEE = bufferRXWorkKline(3) + bufferRXWorkKline(4) * 256
            If iAdrBufEE = iAddrEEPROM Then
                strPriemPoslSoobchenieKline = "Стерта FLASH"
            Else
                strPriemPoslSoobchenieKline = "Не стерта FLASH"
            End If
        End If

        ' The FLASH write acknowledgement follows the same rules as the EEPROM one. The protection
        ' message wins over the address message.
        If bufferRXWorkKline(2) = &H92 Then
            ' As in the &H94 branch, pending port input is dropped and element 0 reset before the
            ' status text is decided.
            SerialPort1.DiscardInBuffer()
            bufferRXKline(0) = 0
            strPriemPoslSoobchenieKline = "Записаны данные FLASH"
            ' The FLASH write is also checked against iAddrEEPROM. That field must therefore hold
            ' the FLASH address of the write when the acknowledgement arrives.
            If Not ((bufferRXWorkKline(3) + bufferRXWorkKline(4) * 256) = iAddrEEPROM) Then
                strPriemPoslSoobchenieKline = "Ошибка адреса записи в FLASH!"
            End If
            If bufferRXWorkKline(5) = 0 Then
                strPriemPoslSoobchenieKline = "Установлена защита от записи в FLASH!"
            End If

        End If

        'Обновление конфигурации
        If bufferRXWorkKline(2) = &HF0 Then
            ' As with the write acknowledgements, the success text is written first and replaced
            ' only in the failure case.
            strPriemPoslSoobchenieKline = "Датчик обновил конфигурацию"
            ' Only a zero in byte 3 means the configuration was not updated. Any other value
            ' counts as updated.
            If bufferRXWorkKline(3) = 0 Then
                strPriemPoslSoobchenieKline = "Датчик не обновил конфигурацию"
            End If
        End If

        'загрузка значений калибровки магнитной системы
        If bufferRXWorkKline(2) = &H60 Then
            ' Only the status text is set. The reply's payload bytes are not read.
            strPriemPoslSoobchenieKline = "Загружены значения калибровки магнитной системы"
        End If


        'Запись коеф
        If bufferRXWorkKline(2) = &H65 Then
            ' Only the status text is set. No coefficient bytes are read from this reply.
            strPriemPoslSoobchenieKline = "Записаны данные коеффициентов"
        End If

        'OnLine
        If bufferRXWorkKline(2) = &H81 Then
            ' The OnLine reply also discards pending port input before parsing. Only
            ' bufferRXWorkKline is read afterwards.
            SerialPort1.DiscardInBuffer()
            ' Element 0 is reset right after the discard, as in the &H80 branch.
            bufferRXKline(0) = 0
            Dim NomerPribor As UInt32
            ' Bytes 3 to 6 are combined with byte 3 lowest, the order the &H80 branch uses for the
            ' production number, so the two values compare directly. For example, bytes 3 to 6
            ' equal to 1, 0, 0 and 0 give 1.
            NomerPribor = bufferRXWorkKline(6)
            NomerPribor = NomerPribor << 8
            NomerPribor = NomerPribor + bufferRXWorkKline(5)
            NomerPribor = NomerPribor << 8
            NomerPribor = NomerPribor + bufferRXWorkKline(4)
            NomerPribor = NomerPribor << 8
            NomerPribor = NomerPribor + bufferRXWorkKline(3)
            ' The production number in bytes 3–6 is compared with the one taken from the last &H80
            ' status reply. An OnLine reply handled before any status reply is therefore compared
            ' with whatever NomerPriboraProduction held and reports the wrong-device message.
            If NomerPribor = NomerPriboraProduction Then
                ' The password is 16 bits, low byte in byte 8 and high byte in byte 9. Byte 7 is
                ' not read. For example, bytes 8 and 9 equal to &H34 and &H12 give &H1234 = 4660.
                ' NomerPribor is reassigned here, so no bits of the production number remain in
                ' it.
                NomerPribor = bufferRXWorkKline(9)
                ' The assembled password has at most 16 bits, so a UserPassword above 65535 can
                ' never equal it.
                NomerPribor = NomerPribor << 8
                NomerPribor = NomerPribor + bufferRXWorkKline(8)
                If NomerPribor = UserPassword Then
                    ' The password is checked only after the device check passes. A reply from
                    ' another device therefore reports the wrong-device text, never the password
                    ' error.
                    strPriemPoslSoobchenieKline = "Датчик в OnLine"
                Else
                    strPriemPoslSoobchenieKline = "Ошибка пароля"
                End If
            Else
                strPriemPoslSoobchenieKline = "Датчик в OnLine не тот!"
            End If
        End If

        'Данные проверки
        If bufferRXWorkKline(2) = &H73 Then
            ' Check-data layout: bytes 3–6 are the volume counter and 7–10 are t1. Bytes 11–14 are
            ' t2, 15–18 are t3 and 19–22 are t4. Bytes 23–26 and 27–30 hold the supply and return
            ' temperatures as Single. Bytes 31–34 hold the status bits. BitConverter uses the
            ' machine's byte order, which is little-endian on Windows with .NET Framework, so the
            ' first byte of each group is the lowest.
            Dim b_bteArr(3) As Byte
            ' int_Impet is not read from the reply. It is chosen further down from TipPribora.
            Dim int_t2, int_obem, int_t4, int_Impet As Integer
            Dim int_t1, int_t3 As UInt32
            Dim uint_statusDatcika As UInt32
            Dim float_temperaturaPodachi, float_temperaturaObratki As Single


            ' The outer Try wraps all parsing. An exception here, such as an index past the end of
            ' bufferRXWorkKline, ends the block silently: no label changes and the status keeps
            ' its previous text.
            Try
                b_bteArr(0) = bufferRXWorkKline(3)
                b_bteArr(1) = bufferRXWorkKline(4)
                b_bteArr(2) = bufferRXWorkKline(5)
                b_bteArr(3) = bufferRXWorkKline(6)
                ' int_obem is signed. Bytes &HFF, &HFF, &HFF and &HFF therefore read as -1, not
                ' 4294967295.
                int_obem = BitConverter.ToInt32(b_bteArr, 0)

                ' Bytes 7 to 10 hold t1, the period that int_Impet is divided by in the
                ' supply-rate formula.
                b_bteArr(0) = bufferRXWorkKline(7)
                b_bteArr(1) = bufferRXWorkKline(8)
                b_bteArr(2) = bufferRXWorkKline(9)
                b_bteArr(3) = bufferRXWorkKline(10)
                ' The periods t1 and t3 are unsigned, so &H80000000 and above are kept as they are.
                int_t1 = BitConverter.ToUInt32(b_bteArr, 0)

                ' Bytes 11 to 14 hold t2, which multiplies the supply rate after being scaled by
                ' 1/1000000.
                b_bteArr(0) = bufferRXWorkKline(11)
                b_bteArr(1) = bufferRXWorkKline(12)
                b_bteArr(2) = bufferRXWorkKline(13)
                b_bteArr(3) = bufferRXWorkKline(14)
                ' t2 and t4 are read as signed Int32, unlike t1 and t3. A value of &H80000000 or
                ' above in these fields becomes negative.
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)

                ' Bytes 15 to 18 hold t3, the period used in the return-rate formula in the same
                ' way t1 is used for supply.
                b_bteArr(0) = bufferRXWorkKline(15)
                b_bteArr(1) = bufferRXWorkKline(16)
                b_bteArr(2) = bufferRXWorkKline(17)
                b_bteArr(3) = bufferRXWorkKline(18)
                int_t3 = BitConverter.ToUInt32(b_bteArr, 0)

                ' Bytes 19 to 22 hold t4, the return-side multiplier matching t2.
                b_bteArr(0) = bufferRXWorkKline(19)
                b_bteArr(1) = bufferRXWorkKline(20)
                b_bteArr(2) = bufferRXWorkKline(21)
                b_bteArr(3) = bufferRXWorkKline(22)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)

                b_bteArr(0) = bufferRXWorkKline(23)
                b_bteArr(1) = bufferRXWorkKline(24)
                b_bteArr(2) = bufferRXWorkKline(25)
                b_bteArr(3) = bufferRXWorkKline(26)
                ' ToSingle reads the four bytes as an IEEE 754 single. For example, bytes 0, 0,
                ' &H20 and &H41 give 10.0.
                float_temperaturaPodachi = BitConverter.ToSingle(b_bteArr, 0)

                b_bteArr(0) = bufferRXWorkKline(27)
                b_bteArr(1) = bufferRXWorkKline(28)
                b_bteArr(2) = bufferRXWorkKline(29)
                b_bteArr(3) = bufferRXWorkKline(30)
                ' The return temperature uses the same four-byte Single layout as the supply
                ' temperature.
                float_temperaturaObratki = BitConverter.ToSingle(b_bteArr, 0)


                b_bteArr(0) = bufferRXWorkKline(31)
                b_bteArr(1) = bufferRXWorkKline(32)
                b_bteArr(2) = bufferRXWorkKline(33)
                b_bteArr(3) = bufferRXWorkKline(34)
                ' Bit 0 of the status word drives the intervention text, and bits &H100 to &H1000
                ' drive the current mode, as tested below. No other bits are read here.
                uint_statusDatcika = BitConverter.ToUInt32(b_bteArr, 0)

                ' This inner Try covers only the display and chart updates. A failure here still
                ' lets the status message below be set. A failure while parsing the bytes above
                ' skips it.
                Try
                    If tsmiRu.Checked = True Then
                        ' The "0.0" format rounds to one decimal. For example, 21.46 is shown as
                        ' 21.5.
                        lbTemperPod.Text = "Температура камеры подачи: " + Format(float_temperaturaPodachi, "0.0")
                        lbTemperObr.Text = "Температура камеры обратки: " + Format(float_temperaturaObratki, "0.0")
                    End If
                    If tsmiEn.Checked = True Then
                        ' The English branch writes the same two labels, so with both language
                        ' items checked the English text is the one left showing.
                        lbTemperPod.Text = "Temperature of the Supply Chamber: " + Format(float_temperaturaPodachi, "0.0")
                        lbTemperObr.Text = "Temperature of the Return Chamber: " + Format(float_temperaturaObratki, "0.0")
                    End If


                    ' A nonzero result of And is converted to True, so bit 0 alone decides the
                    ' intervention-sensor text.
                    If (uint_statusDatcika And 1) Then
                        If tsmiRu.Checked = True Then
                            lbVmeshetelstvoDat.Text = "Датчик вмешательства: Вкл."
                        End If
                        If tsmiEn.Checked = True Then
                            lbVmeshetelstvoDat.Text = "Intervention Sensor: On"
                        End If
                    Else
                        If tsmiRu.Checked = True Then
                            lbVmeshetelstvoDat.Text = "Датчик вмешательства: Откл."
                        End If
                        If tsmiEn.Checked = True Then
                            lbVmeshetelstvoDat.Text = "Intervention Sensor: Off"
                        End If
                    End If

                    ' The pulse constant depends on TipPribora, which only the &H80 status reply
                    ' sets. Until a status reply arrives, the value left from the previous device
                    ' or the field's initial value decides between 32768 and 10000. Codes
                    ' &H30–&H39 and &H40–&H49 take 32768. Codes &H3A–&H3F and &H4A–&H4F are not
                    ' listed, so they use 10000 like every other code. A type code added to the
                    ' status chain that needs 32768 must also be added to this list.
                    If TipPribora = &H41 Or _
                        TipPribora = &H42 Or _
                        TipPribora = &H43 Or _
                        TipPribora = &H44 Or _
                        TipPribora = &H45 Or _
                        TipPribora = &H46 Or _
                        TipPribora = &H47 Or _
                        TipPribora = &H48 Or _
                        TipPribora = &H49 Or _
                        TipPribora = &H31 Or _
                        TipPribora = &H32 Or _
                        TipPribora = &H33 Or _
                        TipPribora = &H34 Or _
                        TipPribora = &H35 Or _
                        TipPribora = &H36 Or _
                        TipPribora = &H37 Or _
                        TipPribora = &H38 Or _
                        TipPribora = &H39 Or _
                        TipPribora = &H30 Or _
                        TipPribora = &H40 Then
                        ' For example, int_Impet 32768, t1 32768 and t2 1000000 give 1 * 3600 * 1
                        ' = 3600 as the supply rate.
                        int_Impet = 32768
                    Else
                        int_Impet = 10000
                    End If

                    ' iX advances once per check reply and is the shared X value for all four
                    ' series. Enabled series therefore stay aligned point for point. A series
                    ' switched back on resumes at the current iX, not at the start.
                    iX += 1

                    ' Each enabled series gets exactly one point per check reply, either the
                    ' computed rate or 0. This is what keeps the series aligned on iX.
                    If cbSpeedPod.Checked = True Then
                        Line1.Active = True
                        ' VB's And on Booleans evaluates both sides. Neither comparison has side
                        ' effects, so the result is the same as a short-circuit test.
                        If ((int_t1 <> 0) And (int_t2 <> 0)) Then
                            ' Flow rate = int_Impet / t1 * 3600 * (t2 / 1000000). For example,
                            ' int_Impet 10000, t1 20000 and t2 500000 give 0.5 * 3600 * 0.5 = 900.
                            ' VB "/" always divides in Double, so a zero would yield Infinity or
                            ' NaN rather than an exception. The guard plots 0 instead, which keeps
                            ' the chart's axis scaling usable.
                            Line1.Add(iX, (int_Impet / int_t1 * 3600 * (int_t2 / 1000000)))
                        Else
                            Line1.Add(iX, 0)
                        End If
                    Else
                        ' Unchecking a series clears its points, so its history is lost.
                        ' Re-enabling it starts an empty series.
                        Line1.Active = False
                        Line1.Clear()
                    End If
                    If cbSpeedObr.Checked = True Then
                        Line2.Active = True
                        ' The return chamber uses t3 as the period and t4 as the multiplier. For
                        ' example, int_Impet 32768, t3 16384 and t4 250000 give 2 * 3600 * 0.25 =
                        ' 1800.
                        If ((int_t3 <> 0) And (int_t4 <> 0)) Then
                            Line2.Add(iX, (int_Impet / int_t3 * 3600 * (int_t4 / 1000000)))
                        Else
                            Line2.Add(iX, 0)
                        End If
                    Else
                        Line2.Active = False
                        Line2.Clear()
                    End If

                    If cbSpeedDif.Checked = True Then
                        Line3.Active = True
                        ' The difference needs all four periods nonzero. If either side would be
                        ' undefined, the plotted value is 0.
                        If ((int_t1 <> 0) And (int_t2 <> 0) And (int_t3 <> 0) And (int_t4 <> 0)) Then
                            ' The result is supply minus return, so it is negative when the return
                            ' rate is higher. For example, 900 minus 1800 gives -900.
                            Line3.Add(iX, (int_Impet / int_t1 * 3600 * (int_t2 / 1000000)) _
                                     - (int_Impet / int_t3 * 3600 * (int_t4 / 1000000)))
                        Else
                            Line3.Add(iX, 0)
                        End If
                    Else
                        Line3.Active = False
                        Line3.Clear()
                    End If

                    If cbObemDif.Checked = True Then
                        Line4.Active = True
                        ' The volume counter is plotted in units of 1/1000000. iTekObem is updated
                        ' only while this checkbox is checked. With it unchecked, the
                        ' accumulated-volume label keeps showing the last stored value.
                        If int_obem <> 0 Then
                            ' For example, a counter of 2500000 is plotted as 2.5.
                            Line4.Add(iX, (int_obem / 1000000))
                            ' Both branches store the latest counter, because the zero branch
                            ' stores the same 0 that int_obem holds.
                            iTekObem = int_obem
                        Else
                            Line4.Add(iX, 0)
                            iTekObem = 0
                        End If
                    Else
                        Line4.Active = False
                        Line4.Clear()
                    End If

                    If tsmiRu.Checked = True Then
                        ' These label texts repeat the chart formulas without the zero guard. When
                        ' t1 or t3 is zero, the label shows the Double infinity or NaN text while
                        ' the chart shows 0. The extraction label is the supply value minus the
                        ' return value, so it inherits either problem.
                        cbSpeedPod.Text = "Скорость потока камеры подачи: " + Format((int_Impet / int_t1 * 3600 * (int_t2 / 1000000)), "0.0")
                        ' The return label uses the t3 and t4 formula. It shows the same value
                        ' that Line2 gets whenever t3 and t4 are both nonzero.
                        cbSpeedObr.Text = "Скорость потока камеры обратки: " + Format((int_Impet / int_t3 * 3600 * (int_t4 / 1000000)), "0.0")
                        cbSpeedDif.Text = "Скорость потока отбора: " + Format(((int_Impet / int_t1 * 3600 * (int_t2 / 1000000)) - (int_Impet / int_t3 * 3600 * (int_t4 / 1000000))), "0.0")

                        ' Accumulated volume = (iTekObem - iTekObemMinus) / 1000000. For example,
                        ' 2500000 and 500000 give 2.000.
                        cbObemDif.Text = "Накопленный объем: " + Format(((iTekObem - iTekObemMinus) / 1000000), "0.000")
                    End If
                    If tsmiEn.Checked = True Then
                        cbSpeedPod.Text = "Speed of Supply Chamber Flow: " + Format((int_Impet / int_t1 * 3600 * (int_t2 / 1000000)), "0.0")
                        cbSpeedObr.Text = "Speed of Return Chamber Flow: " + Format((int_Impet / int_t3 * 3600 * (int_t4 / 1000000)), "0.0")
                        cbSpeedDif.Text = "Speed of Extraction Flow: " + Format(((int_Impet / int_t1 * 3600 * (int_t2 / 1000000)) - (int_Impet / int_t3 * 3600 * (int_t4 / 1000000))), "0.0")

                        ' iTekObemMinus is not set in this method. If iTekObem falls below it, the
                        ' label turns negative; for example, 500000 and 800000 give -0.300.
                        cbObemDif.Text = "Stored Volume: " + Format(((iTekObem - iTekObemMinus) / 1000000), "0.000")
                    End If

                    ' The label is reset to "-" first, so a reply with no mode bit set does not
                    ' leave the previous mode showing. Each set bit then overwrites the text. If
                    ' several bits are set, the last one tested wins, in the order &H100, &H200,
                    ' &H400, &H800, &H1000.
                    If tsmiRu.Checked = True Then
                        lbReshimrabotyTek.Text = "Текущий режим работы: -"
                    End If
                    If tsmiEn.Checked = True Then
                        lbReshimrabotyTek.Text = "Current Mode: -"
                    End If

                    ' And with &H100 gives a UInt32 that VB turns into True when it is nonzero.
                    ' For example, status &H301 has bits &H100 and &H200 set, so the nominal text
                    ' is left showing, and its bit 0 also turns the intervention text on.
                    If uint_statusDatcika And &H100 Then
                        If tsmiRu.Checked = True Then
                            ' The Russian text shows the abbreviation ХХ where the English text
                            ' reads Idling.
                            lbReshimrabotyTek.Text = "Текущий режим работы: ХХ"
                        End If
                        If tsmiEn.Checked = True Then
                            lbReshimrabotyTek.Text = "Current Mode: Idling"
                        End If
                    End If
                    If uint_statusDatcika And &H200 Then
                        If tsmiRu.Checked = True Then
                            lbReshimrabotyTek.Text = "Текущий режим работы: Номинальный"
                        End If
                        If tsmiEn.Checked = True Then
                            lbReshimrabotyTek.Text = "Current Mode: Nominal"
                        End If
                    End If

                    If uint_statusDatcika And &H400 Then
                        If tsmiRu.Checked = True Then
                            lbReshimrabotyTek.Text = "Текущий режим работы: Перегрузка"
                        End If
                        If tsmiEn.Checked = True Then
                            lbReshimrabotyTek.Text = "Current Mode: Overload"
                        End If
                    End If

                    If uint_statusDatcika And &H800 Then
                        If tsmiRu.Checked = True Then
                            lbReshimrabotyTek.Text = "Текущий режим работы: Накрутка"
                        End If
                        If tsmiEn.Checked = True Then
                            lbReshimrabotyTek.Text = "Current Mode: Cheat"
                        End If
                    End If


                    ' &H1000 is tested last, so a set negative-mode bit overrides every other mode
                    ' bit in the same status word.
                    If uint_statusDatcika And &H1000 Then
                        If tsmiRu.Checked = True Then
                            lbReshimrabotyTek.Text = "Текущий режим работы: Отрицательный"
                        End If
                        If tsmiEn.Checked = True Then
                            lbReshimrabotyTek.Text = "Current Mode: Negative"
                        End If
                    End If
                Catch ex As Exception
                End Try
                ' This is reached only if every field above was parsed without an exception.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try
        End If

        ' Only bytes 27–30 (intervention time) and 31–34 (total time) are read from this reply.
        ' Both are seconds stored as Int32.
        If bufferRXWorkKline(2) = &H75 Then
            ' The whole reply is parsed inside one Try. If reading bytes 31 to 34 throws, the
            ' intervention-time label already shows this reply's value, while the total-time label
            ' and the status keep their previous text.
            Try
                Dim b_bteArr(3) As Byte
                Dim int_vmeshTime, int_t2 As Integer
                b_bteArr(0) = bufferRXWorkKline(27)
                b_bteArr(1) = bufferRXWorkKline(28)
                b_bteArr(2) = bufferRXWorkKline(29)
                b_bteArr(3) = bufferRXWorkKline(30)
                ' int_vmeshTime is signed, so a value of &H80000000 or above is shown as negative
                ' hours.
                int_vmeshTime = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' Seconds are shown as hours. For example, 5400 gives 1.5.
                    lbVmeshTime.Text = "Время в режиме ""Вмешательство"": " + Format(int_vmeshTime / 3600, "0.0") + " ч."
                End If
                If tsmiEn.Checked = True Then
                    lbVmeshTime.Text = "Time in the Mode ""Intervention"": " + Format(int_vmeshTime / 3600, "0.0") + " h."
                End If

                b_bteArr(0) = bufferRXWorkKline(31)
                b_bteArr(1) = bufferRXWorkKline(32)
                b_bteArr(2) = bufferRXWorkKline(33)
                b_bteArr(3) = bufferRXWorkKline(34)
                ' Here int_t2 holds the total seconds. A negative value makes dWorkFullTime
                ' negative, and the percentages in later &H79, &H7A and &H7B replies then change
                ' sign.
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)

                ' The total running time arrives in seconds and is kept in hours. A zero is
                ' replaced by 1/3600, that is one second, so the percentage divisions in the &H79,
                ' &H7A and &H7B replies never divide by zero. For example, 7200 seconds gives 2.0
                ' hours. Those replies use whatever dWorkFullTime holds at the time, so their
                ' percentages are only consistent once an &H75 reply has been handled.
                dWorkFullTime = int_t2 / 3600
                If dWorkFullTime = 0 Then
                    dWorkFullTime = 1 / 3600
                End If

                If tsmiRu.Checked = True Then
                    ' The one-second fallback is about 0.00028 hours, which "0.0" prints as 0.0. A
                    ' zero total therefore still reads as 0.0 hours.
                    lbWorkTime.Text = "Общее время работы: " + Format(dWorkFullTime, "0.0") + " ч."
                End If
                If tsmiEn.Checked = True Then
                    lbWorkTime.Text = "Total Time of Work: " + Format(dWorkFullTime, "0.0") + " h."
                End If
                ' The &H73 and &H76 to &H7B replies set this same status text, so it does not show
                ' which of them arrived last.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try
        End If

        ' The five volume counters are in hundredths, so each is divided by 100. For example,
        ' 12345 gives 123.45. Bytes 3–6, 7–10, 11–14, 15–18 and 19–22 are idle, nominal, overload,
        ' cheat and negative, in that order.
        If bufferRXWorkKline(2) = &H76 Then
            ' Each label is written as soon as its counter is parsed. If a later read throws, the
            ' earlier labels show this reply while the later ones keep older text, and the status
            ' is not updated.
            Try
                Dim b_bteArr(3) As Byte
                Dim int_t1, int_t2, int_t3, int_t4, int_t5 As Integer
                b_bteArr(0) = bufferRXWorkKline(3)
                b_bteArr(1) = bufferRXWorkKline(4)
                b_bteArr(2) = bufferRXWorkKline(5)
                b_bteArr(3) = bufferRXWorkKline(6)
                int_t1 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' The "0.00" format keeps two decimals and shows negative counters with a
                    ' minus sign. For example, -250 becomes -2.50.
                    lbDifXX.Text = "Объем в режиме ""Холостой ход"": " + Format(int_t1 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifXX.Text = "Volume in the Mode ""Idle"": " + Format(int_t1 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(7)
                b_bteArr(1) = bufferRXWorkKline(8)
                b_bteArr(2) = bufferRXWorkKline(9)
                b_bteArr(3) = bufferRXWorkKline(10)
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' For example, a nominal counter of 100050 is shown as 1000.50.
                    lbDifNom.Text = "Объем в режиме ""Номинальный"": " + Format(int_t2 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifNom.Text = "Volume in the Mode ""Nominal"": " + Format(int_t2 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(11)
                b_bteArr(1) = bufferRXWorkKline(12)
                b_bteArr(2) = bufferRXWorkKline(13)
                b_bteArr(3) = bufferRXWorkKline(14)
                int_t3 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbDifPeregr.Text = "Объем в режиме ""Перегрузка"": " + Format(int_t3 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifPeregr.Text = "Volume in the Mode ""Overload"": " + Format(int_t3 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(15)
                b_bteArr(1) = bufferRXWorkKline(16)
                b_bteArr(2) = bufferRXWorkKline(17)
                b_bteArr(3) = bufferRXWorkKline(18)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' The cheat volume is shown here but left out of the total written next.
                    lbDifNakr.Text = "Объем в режиме ""Накрутка"": " + Format(int_t4 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifNakr.Text = "Volume in the Mode ""Cheat"": " + Format(int_t4 / 100, "0.00")
                End If

                If tsmiRu.Checked = True Then
                    ' The total adds only idle, nominal and overload. The cheat and negative
                    ' volumes are shown separately and are not included. The sum is taken in Long,
                    ' so three counters near the Integer limit do not overflow.
                    lbDifSumm.Text = "Суммарный объем: " + Format((CLng(int_t3) + int_t2 + int_t1) / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifSumm.Text = "Total Volume: " + Format((CLng(int_t3) + int_t2 + int_t1) / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(19)
                b_bteArr(1) = bufferRXWorkKline(20)
                b_bteArr(2) = bufferRXWorkKline(21)
                b_bteArr(3) = bufferRXWorkKline(22)
                ' The negative-mode counter is read after the total has been written, so it never
                ' enters the sum.
                int_t5 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbDifOtr.Text = "Объем в режиме ""Отрицательный"": " + Format(int_t5 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifOtr.Text = "Volume in the Mode ""Negative"": " + Format(int_t5 / 100, "0.00")
                End If

                ' The status message is set only after every field of this reply has been shown.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try
        End If

        ' Same layout as the &H76 reply for the lbPod labels, but only four counters in bytes
        ' 3–18. There is no negative-mode field.
        If bufferRXWorkKline(2) = &H77 Then
            ' As in the &H76 branch, labels are updated field by field inside one Try and the
            ' status is set last.
            Try
                Dim b_bteArr(3) As Byte
                Dim int_t1, int_t2, int_t3, int_t4 As Integer
                b_bteArr(0) = bufferRXWorkKline(3)
                b_bteArr(1) = bufferRXWorkKline(4)
                b_bteArr(2) = bufferRXWorkKline(5)
                b_bteArr(3) = bufferRXWorkKline(6)
                int_t1 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbPodXX.Text = "Объем в режиме ""Холостой ход"": " + Format(int_t1 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodXX.Text = "Volume in the Mode ""Idle"": " + Format(int_t1 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(7)
                b_bteArr(1) = bufferRXWorkKline(8)
                b_bteArr(2) = bufferRXWorkKline(9)
                b_bteArr(3) = bufferRXWorkKline(10)
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' Nominal volume for this group comes from bytes 7 to 10, divided by 100 like
                    ' every volume counter.
                    lbPodNom.Text = "Объем в режиме ""Номинальный"": " + Format(int_t2 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodNom.Text = "Volume in the Mode ""Nominal"": " + Format(int_t2 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(11)
                b_bteArr(1) = bufferRXWorkKline(12)
                b_bteArr(2) = bufferRXWorkKline(13)
                b_bteArr(3) = bufferRXWorkKline(14)
                int_t3 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbPodPeregr.Text = "Объем в режиме ""Перегрузка"": " + Format(int_t3 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodPeregr.Text = "Volume in the Mode ""Overload"": " + Format(int_t3 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(15)
                b_bteArr(1) = bufferRXWorkKline(16)
                b_bteArr(2) = bufferRXWorkKline(17)
                b_bteArr(3) = bufferRXWorkKline(18)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbPodNakr.Text = "Объем в режиме ""Накрутка"": " + Format(int_t4 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodNakr.Text = "Volume in the Mode ""Cheat"": " + Format(int_t4 / 100, "0.00")
                End If


                ' As in the &H76 reply, the total leaves out the cheat volume.
                If tsmiRu.Checked = True Then
                    ' For example, idle 100, nominal 200 and overload 300 give (300 + 200 + 100) /
                    ' 100 = 6.00.
                    lbPodSumm.Text = "Суммарный объем: " + Format((CLng(int_t3) + int_t2 + int_t1) / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodSumm.Text = "Cumulative Volume: " + Format((CLng(int_t3) + int_t2 + int_t1) / 100, "0.00")
                End If
                ' The status is reached only if all four counters were parsed and shown.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try
        End If

        ' Same layout as the &H77 reply, written to the lbObr labels.
        If bufferRXWorkKline(2) = &H78 Then
            ' The lbObr labels get the same four fields and the same total rule as &H77. Only the
            ' target labels differ.
            Try
                Dim b_bteArr(3) As Byte
                Dim int_t1, int_t2, int_t3, int_t4 As Integer
                b_bteArr(0) = bufferRXWorkKline(3)
                b_bteArr(1) = bufferRXWorkKline(4)
                b_bteArr(2) = bufferRXWorkKline(5)
                b_bteArr(3) = bufferRXWorkKline(6)
                int_t1 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbObrXX.Text = "Объем в режиме ""Холостой ход"": " + Format(int_t1 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrXX.Text = "Volume in the Mode ""Idle"": " + Format(int_t1 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(7)
                b_bteArr(1) = bufferRXWorkKline(8)
                b_bteArr(2) = bufferRXWorkKline(9)
                b_bteArr(3) = bufferRXWorkKline(10)
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbObrNom.Text = "Объем в режиме ""Номинальный"": " + Format(int_t2 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrNom.Text = "Volume in the Mode ""Nominal"": " + Format(int_t2 / 100, "0.00")
                End If


                b_bteArr(0) = bufferRXWorkKline(11)
                b_bteArr(1) = bufferRXWorkKline(12)
                b_bteArr(2) = bufferRXWorkKline(13)
                b_bteArr(3) = bufferRXWorkKline(14)
                int_t3 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbObrPeregr.Text = "Объем в режиме ""Перегрузка"": " + Format(int_t3 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrPeregr.Text = "Volume in the Mode ""Overload"": " + Format(int_t3 / 100, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(15)
                b_bteArr(1) = bufferRXWorkKline(16)
                b_bteArr(2) = bufferRXWorkKline(17)
                b_bteArr(3) = bufferRXWorkKline(18)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbObrNakr.Text = "Объем в режиме ""Накрутка"": " + Format(int_t4 / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrNakr.Text = "Volume in the Mode ""Cheat"": " + Format(int_t4 / 100, "0.00")
                End If

                ' The total again covers idle, nominal and overload only.
                If tsmiRu.Checked = True Then
                    ' For example, idle 55, nominal 0 and overload 12345 give (12345 + 0 + 55) /
                    ' 100 = 124.00.
                    lbObrSumm.Text = "Суммарный объем: " + Format((CLng(int_t3) + int_t2 + int_t1) / 100, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrSumm.Text = "Cumulative Volume: " + Format((CLng(int_t3) + int_t2 + int_t1) / 100, "0.00")
                End If
                ' The status text is the shared check-data message and is set only after every
                ' lbObr label has been written.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try
        End If

        ' Time counters in seconds per mode, in the same byte order as the &H76 volume reply. Each
        ' is shown as a percentage of dWorkFullTime from the last &H75 reply.
        If bufferRXWorkKline(2) = &H79 Then
            ' Labels are written as each field is parsed. An exception part way through leaves the
            ' earlier labels updated and the status unchanged.
            Try
                Dim b_bteArr(3) As Byte
                Dim int_t1, int_t2, int_t3, int_t4 As Integer
                b_bteArr(0) = bufferRXWorkKline(3)
                b_bteArr(1) = bufferRXWorkKline(4)
                b_bteArr(2) = bufferRXWorkKline(5)
                b_bteArr(3) = bufferRXWorkKline(6)
                ' Bytes 3 to 6 hold the idle-mode seconds, read as signed Int32.
                int_t1 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' Share of running time = seconds / 3600 * 100 / hours of total time. For
                    ' example, 1800 seconds with dWorkFullTime 2.0 gives 0.5 * 100 / 2 = 25.00
                    ' percent.
                    lbDifXXTime.Text = "В режиме ""Холостой ход"": " + Format(int_t1 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifXXTime.Text = "In the Mode ""Idle"": " + Format(int_t1 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(7)
                b_bteArr(1) = bufferRXWorkKline(8)
                b_bteArr(2) = bufferRXWorkKline(9)
                b_bteArr(3) = bufferRXWorkKline(10)
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' For example, 7200 seconds of nominal time with dWorkFullTime 4.0 gives 2 *
                    ' 100 / 4 = 50.00 percent.
                    lbDifNomTime.Text = "В режиме ""Номинальный"": " + Format(int_t2 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifNomTime.Text = "In the Mode ""Nominal"": " + Format(int_t2 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(11)
                b_bteArr(1) = bufferRXWorkKline(12)
                b_bteArr(2) = bufferRXWorkKline(13)
                b_bteArr(3) = bufferRXWorkKline(14)
                int_t3 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' Overload time is converted the same way. With dWorkFullTime 1.0, 900 seconds
                    ' gives 0.25 * 100 = 25.00 percent.
                    lbDifPeregrTime.Text = "В режиме ""Перегрузка"": " + Format(int_t3 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifPeregrTime.Text = "In the Mode ""Overload"": " + Format(int_t3 / 3600 * 100 / dWorkFullTime, "0.00")
                End If


                b_bteArr(0) = bufferRXWorkKline(15)
                b_bteArr(1) = bufferRXWorkKline(16)
                b_bteArr(2) = bufferRXWorkKline(17)
                b_bteArr(3) = bufferRXWorkKline(18)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbDifNakrTime.Text = "В режиме ""Накрутка"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifNakrTime.Text = "In the Mode ""Cheat"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                ' The sum covers the first three modes only, as the label says. The cheat share is
                ' shown on its own line.
                If tsmiRu.Checked = True Then
                    ' Unlike the volume totals, this sum is added as Integer before the division.
                    ' For example, 1800, 3600 and 1800 seconds make 7200, and with dWorkFullTime
                    ' 4.0 that gives 2 * 100 / 4 = 50.00.
                    lbDifSummTime.Text = "Суммарный по 3 режимам: " + Format((int_t3 + int_t2 + int_t1) / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifSummTime.Text = "Summary 3 modes: " + Format((int_t3 + int_t2 + int_t1) / 3600 * 100 / dWorkFullTime, "0.00")
                End If



                ' int_t4 is reused here for the negative-mode time in bytes 19–22. This is fine
                ' because the cheat label and the three-mode sum above have already been written.
                b_bteArr(0) = bufferRXWorkKline(19)
                b_bteArr(1) = bufferRXWorkKline(20)
                b_bteArr(2) = bufferRXWorkKline(21)
                b_bteArr(3) = bufferRXWorkKline(22)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' For example, 360 seconds with dWorkFullTime 1.0 gives 0.1 * 100 / 1 = 10.00
                    ' percent.
                    lbDifOtrTime.Text = "В режиме ""Отрицательный"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbDifOtrTime.Text = "In the Mode ""Negative"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If


                ' The status is set only after the negative-mode label, the last field of this
                ' reply.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try

        End If

        ' Same layout and percentage rule as the &H79 reply for the lbPod labels, with four
        ' counters and no negative-mode field.
        If bufferRXWorkKline(2) = &H7A Then
            ' Only the lbPod time labels are written here. The divisor is again the dWorkFullTime
            ' left by the last &H75 reply.
            Try
                Dim b_bteArr(3) As Byte
                Dim int_t1, int_t2, int_t3, int_t4 As Integer
                b_bteArr(0) = bufferRXWorkKline(3)
                b_bteArr(1) = bufferRXWorkKline(4)
                b_bteArr(2) = bufferRXWorkKline(5)
                b_bteArr(3) = bufferRXWorkKline(6)
                int_t1 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' For example, 3600 seconds of idle time with dWorkFullTime 10.0 gives 1 * 100
                    ' / 10 = 10.00 percent.
                    lbPodXXTime.Text = "В режиме ""Холостой ход"": " + Format(int_t1 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodXXTime.Text = "In the Mode ""Idle"": " + Format(int_t1 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(7)
                b_bteArr(1) = bufferRXWorkKline(8)
                b_bteArr(2) = bufferRXWorkKline(9)
                b_bteArr(3) = bufferRXWorkKline(10)
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbPodNomTime.Text = "В режиме ""Номинальный"": " + Format(int_t2 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodNomTime.Text = "In the Mode ""Nominal"": " + Format(int_t2 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(11)
                b_bteArr(1) = bufferRXWorkKline(12)
                b_bteArr(2) = bufferRXWorkKline(13)
                b_bteArr(3) = bufferRXWorkKline(14)
                int_t3 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbPodPeregrTime.Text = "В режиме ""Перегрузка"": " + Format(int_t3 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodPeregrTime.Text = "In the Mode ""Overload"": " + Format(int_t3 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(15)
                b_bteArr(1) = bufferRXWorkKline(16)
                b_bteArr(2) = bufferRXWorkKline(17)
                b_bteArr(3) = bufferRXWorkKline(18)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbPodNakrTime.Text = "В режиме ""Накрутка"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodNakrTime.Text = "In the Mode ""Cheat"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                If tsmiRu.Checked = True Then
                    ' The three-mode sum adds idle, nominal and overload seconds before
                    ' converting. For example, 3600 + 3600 + 0 with dWorkFullTime 8.0 gives 2 *
                    ' 100 / 8 = 25.00.
                    lbPodSummTime.Text = "Суммарный по 3 режимам: " + Format((int_t3 + int_t2 + int_t1) / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbPodSummTime.Text = "Summary 3 modes: " + Format((int_t3 + int_t2 + int_t1) / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                ' As in the other check-data replies, the status is written only after every label
                ' of this reply.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try
        End If

        ' Same layout and percentage rule as the &H7A reply, written to the lbObr labels.
        If bufferRXWorkKline(2) = &H7B Then
            ' Only the lbObr time labels are written here, with the same four fields and the same
            ' percentage rule as &H7A.
            Try
                Dim b_bteArr(3) As Byte
                Dim int_t1, int_t2, int_t3, int_t4 As Integer
                b_bteArr(0) = bufferRXWorkKline(3)
                b_bteArr(1) = bufferRXWorkKline(4)
                b_bteArr(2) = bufferRXWorkKline(5)
                b_bteArr(3) = bufferRXWorkKline(6)
                int_t1 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' For example, 1800 seconds with dWorkFullTime 0.5 gives 0.5 * 100 / 0.5 =
                    ' 100.00 percent.
                    lbObrXXTime.Text = "В режиме ""Холостой ход"": " + Format(int_t1 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrXXTime.Text = "In the Mode ""Idle"": " + Format(int_t1 / 3600 * 100 / dWorkFullTime, "0.00")
                End If


                b_bteArr(0) = bufferRXWorkKline(7)
                b_bteArr(1) = bufferRXWorkKline(8)
                b_bteArr(2) = bufferRXWorkKline(9)
                b_bteArr(3) = bufferRXWorkKline(10)
                int_t2 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbObrNomTime.Text = "В режиме ""Номинальный"": " + Format(int_t2 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrNomTime.Text = "In the Mode ""Nominal"": " + Format(int_t2 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                b_bteArr(0) = bufferRXWorkKline(11)
                b_bteArr(1) = bufferRXWorkKline(12)
                b_bteArr(2) = bufferRXWorkKline(13)
                b_bteArr(3) = bufferRXWorkKline(14)
                int_t3 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    lbObrPeregrTime.Text = "В режиме ""Перегрузка"": " + Format(int_t3 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrPeregrTime.Text = "In the Mode ""Overload"": " + Format(int_t3 / 3600 * 100 / dWorkFullTime, "0.00")
                End If


                b_bteArr(0) = bufferRXWorkKline(15)
                b_bteArr(1) = bufferRXWorkKline(16)
                b_bteArr(2) = bufferRXWorkKline(17)
                b_bteArr(3) = bufferRXWorkKline(18)
                int_t4 = BitConverter.ToInt32(b_bteArr, 0)
                If tsmiRu.Checked = True Then
                    ' Cheat time is shown on its own line and, as the three-mode label states, is
                    ' not part of the sum that follows.
                    lbObrNakrTime.Text = "В режиме ""Накрутка"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrNakrTime.Text = "In the Mode ""Cheat"": " + Format(int_t4 / 3600 * 100 / dWorkFullTime, "0.00")
                End If

                ' The sum again covers idle, nominal and overload. Cheat time is shown only on its
                ' own line.
                If tsmiRu.Checked = True Then
                    lbObrSummTime.Text = "Суммарный по 3 режимам: " + Format((int_t3 + int_t2 + int_t1) / 3600 * 100 / dWorkFullTime, "0.00")
                End If
                If tsmiEn.Checked = True Then
                    lbObrSummTime.Text = "Summary 3 modes: " + Format((int_t3 + int_t2 + int_t1) / 3600 * 100 / dWorkFullTime, "0.00")
                End If


                ' The status text is shared with the other check-data replies and is set only if
                ' no field above threw.
                strPriemPoslSoobchenieKline = "Прочитаны данные проверки"
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
