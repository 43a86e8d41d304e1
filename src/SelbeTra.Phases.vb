' Runs the sensor tool's serial work as a state machine driven by Timer1, with iFazaKalibr as the
' current phase. Each tick either sends one request or checks the last reply. Most operations pair
' a send phase with a check phase, and the check phase falls back to the send phase until
' strPriemPoslSoobchenieKline holds the expected text. Detection at phase 0 leads to an EEPROM or
' flash readout, and every operation ends in the 10/15 polling loop or back at 0. Phase 300
' instead exchanges raw bytes with the device loader, using bufferRX, iKolBaitRX and the record
' layout of buffFileCOD. Timer1.Interval is reset per phase to pace each exchange, and the helpers
' at the end build the 4-byte K-line request frames.
Imports System.IO.Ports
Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form

#Region "Основная программа"

    ''' <summary>
    ''' Only one Case runs per tick, so a new iFazaKalibr takes effect on the next tick. A send
    ''' phase and the check phase that follows it are therefore at least one interval apart.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Select Case iFazaKalibr
            Case 0
                ' Until the detection text arrives, every tick at phase 0 sends the configuration
                ' request again.
                If strPriemPoslSoobchenieKline = "Подключен датчик" Then
                    ' And binds tighter than Or, so this reads as type 0x30–0x39 or type
                    ' 0x40–0x49. Those types get the flash readout at 500, and every other type
                    ' gets the EEPROM readout at 100.
                    If TipPribora >= &H30 And TipPribora <= &H39 Or TipPribora >= &H40 And TipPribora <= &H49 Then
                        iFazaKalibr = 500
                    Else
                        iFazaKalibr = 100
                    End If
                Else
                    sZaprosKonfDatchika()
                End If
            ' Phases 10 and 15 form the idle loop that finished operations return to. Phase 10
            ' requests the check data, and phase 15 either steps through the counters or just
            ' waits.
            Case 10
                sZaprosDateProverki()
                Timer1.Interval = 100
                iFazaKalibr = 15

            Case 15 'читаю счетчики
                ' With the box ticked, each tick reads one counter (variable 0x75 + iFazaCounters)
                ' at 100 ms spacing, and after the seventh (0x7B) the loop returns to 10 after a
                ' 300 ms gap. Unticked, the index is zeroed so a later tick of the box starts
                ' again at 0x75, and the loop slows to 900 ms.
                If cbReadCounters1s.Checked = True Then
                    sZaprosDateVar(&H75 + iFazaCounters)
                    iFazaCounters += 1
                    If iFazaCounters = 7 Then
                        iFazaCounters = 0
                        Timer1.Interval = 300
                        iFazaKalibr = 10
                    End If
                Else
                    iFazaCounters = 0
                    Timer1.Interval = 900
                    iFazaKalibr = 10
                End If

            Case 50 'запись кэф
                ' Old input is dropped before each request so that phase 60 judges only the answer
                ' to this one. Phases 50 and 60 alternate, resending the coefficients every second
                ' tick until the confirmation appears.
                SerialPort1.DiscardInBuffer()
                psWriteKoeff()
                iFazaKalibr = 60
            Case 60
                iFazaKalibr = 50
                If strPriemPoslSoobchenieKline = "Записаны данные коеффициентов" Then
                    iFazaKalibr = 10
                End If

            Case 100 'Чтение EEPROM
                ' The EEPROM readout fills 512 bytes in 16-byte blocks, starting from a zeroed
                ' buffer and address 0.
                For i = 0 To bufferEEPROM.GetUpperBound(0)
                    bufferEEPROM(i) = 0
                Next
                iAddrEEPROM = 0
                tsspsProgress.Maximum = 512
                iFazaKalibr = 110
            Case 110
                SerialPort1.DiscardInBuffer()
                psReadEEPROM()
                iFazaKalibr = 120
            Case 120
                ' Defaulting back to 110 means a missing or different reply just repeats the same
                ' block request on the next tick.
                iFazaKalibr = 110
                If strPriemPoslSoobchenieKline = "Прочитаны данные EEPROM" Then
                    iAddrEEPROM += 16
                    tsspsProgress.Value = iAddrEEPROM
                    ' Thirty-two confirmed blocks (addresses 0 to 496) end the readout. The image
                    ' is then parsed, and phase 130 returns to polling after the 1 s interval.
                    If iAddrEEPROM < 512 Then
                        iFazaKalibr = 110
                        ' Clearing the text stops this block's confirmation from being counted as
                        ' the answer to the next block.
                        strPriemPoslSoobchenieKline = ""
                    Else
                        Timer1.Interval = 1000
                        tsspsProgress.Value = 0
                        iFazaKalibr = 130
                        psRazborkaEEPROM()
                    End If
                End If
            Case 130
                iFazaKalibr = 10

            Case 200 'запись eeprom
                Try
                    ' The image is assembled from the form before the sensor is contacted at all,
                    ' so a throw here means nothing is sent.
                    psSborkaEEPROM()
                Catch ex As Exception
                    sOshibkaSborki()
                    Exit Sub
                End Try
                iFazaKalibr = 210
                Timer1.Interval = 100
            Case 210
                SerialPort1.DiscardInBuffer()
                sDatOnLineOn()
                iFazaKalibr = 220
            Case 220
                ' Until one of the three replies below arrives, 220 falls back to 210 and the
                ' online request is sent again. Both error replies abort to polling and show one
                ' message per checked language item.
                iFazaKalibr = 210

                If strPriemPoslSoobchenieKline = "Датчик в OnLine" Then
                    ' The password is stored low byte first. For example, 1234 = 0x04D2 puts 210
                    ' at 438 and 4 at 439, and both bytes go out with the block written from 432.
                    bufferEEPROM(438) = CByte(UserPassword Mod 256)
                    bufferEEPROM(439) = CByte(CInt(UserPassword >> 8) Mod 256)
                    iFazaKalibr = 230
                    tsspsProgress.Maximum = 512
                    iAddrEEPROM = 0
                    ikolEEPROM = 16
                End If
                If strPriemPoslSoobchenieKline = "Ошибка пароля" Then
                    iFazaKalibr = 10
                    If tsmiRu.Checked Then
                        MessageBox.Show("Пароль не верен!", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    If tsmiEn.Checked Then
                        MessageBox.Show("Password incorrect!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                If strPriemPoslSoobchenieKline = "Датчик в OnLine не тот!" Then
                    iFazaKalibr = 10
                    If tsmiRu.Checked Then
                        MessageBox.Show("Ошибка номера датчика!", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    If tsmiEn.Checked Then
                        MessageBox.Show("Sensor number error!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Case 230 'запись
                SerialPort1.DiscardInBuffer()
                psLoadEEPROM(iAddrEEPROM, ikolEEPROM)
                iFazaKalibr = 240
            Case 240
                iFazaKalibr = 230
                If strPriemPoslSoobchenieKline = "Записаны данные EEPROM" Then
                    ' After each confirmed block the address always advances by 16, and the checks
                    ' below remap it. Trace: 80→96 sets count 2; 96→112 jumps to 330 with count 6;
                    ' 330→346 jumps back to 336 with count 16; 496 sets count 2; 512 ends. So
                    ' 0–97, 330–497 are written and 98–329 and 498–511 are never sent.
                    iAddrEEPROM += 16
                    tsspsProgress.Value = iAddrEEPROM
                    If iAddrEEPROM = 96 Then
                        ikolEEPROM = 2
                    End If
                    If iAddrEEPROM = 112 Then
                        iAddrEEPROM = 330
                        ikolEEPROM = 6
                    End If
                    If iAddrEEPROM = 346 Then
                        iAddrEEPROM = 336
                        ikolEEPROM = 16
                    End If
                    If iAddrEEPROM = 480 Then
                        ikolEEPROM = 16
                    End If
                    If iAddrEEPROM = 496 Then
                        ikolEEPROM = 2
                    End If
                    If iAddrEEPROM = 512 Then
                        iFazaKalibr = 250
                        tsspsProgress.Value = 0
                    End If
                    ' The text is cleared on every confirmed block, including the last, so neither
                    ' phase 250 nor the next block sees a stale confirmation.
                    strPriemPoslSoobchenieKline = ""
                End If
            Case 250
                ' After the write, sSbrosDat is sent and the machine restarts at phase 0, so
                ' detection and readout happen again.
                sSbrosDat()
                iFazaKalibr = 0
                Timer1.Interval = 60
            Case 300 'запись Flash
                ' The firmware update exchanges raw bytes with the loader rather than K-line
                ' frames. Timer2 stays off for the whole transfer and is turned back on on each
                ' exit path.
                SerialPort1.DiscardInBuffer()
                Timer1.Interval = 50
                Timer2.Enabled = False
                sSbrosDat()
                iFazaKalibr = 310
            Case 310
                SerialPort1.DiscardInBuffer()
                ' A single byte 90 (0x5A) opens the loader exchange, and phase 320 repeats it
                ' until the loader answers.
                bufferTX(0) = 90
                SerialPort1.Write(bufferTX, 0, 1)
                iFazaKalibr = 320
            Case 320
                ' bufferRX(0) holds the running count of received bytes, with the data stored from
                ' index 1, so bufferRX(bufferRX(0)) is always the newest byte. iKolBaitRX is how
                ' many bytes must gather before a reply is judged.
                If SerialPort1.BytesToRead = 0 Then
                    ' While iIndexTRX is 0, each silent tick resends 0x5A and zeroes iError. The
                    ' 300-tick limit below can therefore only be reached after the first record
                    ' has been sent, nominally about 3 s of silence at the 10 ms interval.
                    If iIndexTRX = 0 Then
                        Array.Clear(bufferRX, 0, 128)
                        SerialPort1.DiscardInBuffer()
                        iKolBaitRX = 5
                        bufferTX(0) = 90
                        SerialPort1.Write(bufferTX, 0, 1)
                        bufferRX(0) = 0
                        iError = 0
                    End If

                    iError += 1
                    ' On timeout, all transfer state is reset, the file image is emptied, polling
                    ' resumes at 100 ms, and the user is warned in the log and in a message box.
                    If iError > 300 Then
                        iFazaKalibr = 0
                        ProgressBar1.Value = 0
                        btnUpdate.Enabled = True
                        iIndexTRXOld = 0
                        iIndexTRX = 0
                        iKolBaitRX = 0
                        iError = 0
                        Timer1.Interval = 100
                        Timer2.Enabled = True
                        Array.Resize(buffFileCOD, 0)
                        If tsmiRu.Checked Then
                            rtbTemp.Text += "Загрузка данных не закончена! Повторите операцию обновления ПО!" & Chr(13) & Chr(10)
                        End If
                        If tsmiEn.Checked Then
                            rtbTemp.Text += "Loading Data is not finished! Repeat the Operation Update!" & Chr(13) & Chr(10)
                        End If
                        rtbTemp.Select(rtbTemp.Text.Length, 0)
                        rtbTemp.ScrollToCaret()
                        If tsmiRu.Checked Then
                            MessageBox.Show("Ошибка! Загрузка данных не закончена! Повторите операцию обновления ПО!", "Внимание!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        If tsmiEn.Checked Then
                            MessageBox.Show("Error! Loading Data is not finished! Repeat the Operation Update!", "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                Else
                    ' A length byte of 0 at the last sent record marks the end of the file. The 58
                    ' branch has already sent that terminating record as 0 + 5 = 5 bytes, so any
                    ' reply after it completes the update.
                    If buffFileCOD(iIndexTRXOld) = 0 Then
                        iFazaKalibr = 0
                        ProgressBar1.Value = 0
                        btnUpdate.Enabled = True
                        iIndexTRXOld = 0
                        iIndexTRX = 0
                        iKolBaitRX = 0
                        iError = 0
                        Array.Resize(buffFileCOD, 0)
                        Timer1.Interval = 60
                        Timer2.Enabled = True
                        If tsmiRu.Checked Then
                            rtbTemp.Text += "Обновление прошло успешно." & Chr(13) & Chr(10)
                        End If
                        If tsmiEn.Checked Then
                            rtbTemp.Text += "Update was successful." & Chr(13) & Chr(10)
                        End If
                        rtbTemp.Select(rtbTemp.Text.Length, 0)
                        rtbTemp.ScrollToCaret()
                        Array.Clear(bufferEEPROM, 0, bufferEEPROM.Length)
                        Array.Clear(buffFlash, 0, buffFlash.Length)
                        Exit Sub
                    End If
                    ' Appends up to 32 new bytes after those already held. Nothing is judged until
                    ' iKolBaitRX bytes have arrived, so a reply split across ticks is reassembled.
                    bufferRX(0) += SerialPort1.Read(bufferRX, bufferRX(0) + 1, 32)
                    If iKolBaitRX > bufferRX(0) Then
                        Exit Sub
                    End If
                    ' A newest byte of A5 or A6 is the loader greeting, and its three preceding
                    ' bytes give device type, hardware version and loader version. The last four
                    ' bytes of buffFileCOD give the file's device type, loader version, firmware
                    ' version and hardware version.
                    If (bufferRX(bufferRX(0)) = &HA5 Or bufferRX(bufferRX(0)) = &HA6) Then
                        If bufferRX(bufferRX(0)) = &HA5 Then
                            rtbTemp.Text += "Loader: 3.0" & Chr(13) & Chr(10)
                        End If

                        If bufferRX(bufferRX(0)) = &HA6 Then
                            rtbTemp.Text += "Loader: 3.1" & Chr(13) & Chr(10)
                        End If

                        If tsmiRu.Checked Then
                            rtbTemp.Text += "Тип устройства: " & bufferRX(bufferRX(0) - 3) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Версия аппаратной части: " & bufferRX(bufferRX(0) - 2) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Версия загрузчика в устройстве: " & bufferRX(bufferRX(0) - 1) & Chr(13) & Chr(10)

                            rtbTemp.Text += "Прошивка для типа устройства: " & buffFileCOD(buffFileCOD.Length - 4) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Прошивка для версии загрузчика: " & buffFileCOD(buffFileCOD.Length - 3) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Версия загружаемой прошивки: " & buffFileCOD(buffFileCOD.Length - 2) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Прошивка для версии аппаратной части: " & buffFileCOD(buffFileCOD.Length - 1) & Chr(13) & Chr(10)
                        End If
                        If tsmiEn.Checked Then
                            rtbTemp.Text += "Device Type: " & bufferRX(bufferRX(0) - 3) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Hardware Version: " & bufferRX(bufferRX(0) - 2) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Loader Version in the Device: " & bufferRX(bufferRX(0) - 1) & Chr(13) & Chr(10)

                            rtbTemp.Text += "Firmware for the Device Type: " & buffFileCOD(buffFileCOD.Length - 4) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Firmware for the Loader Version: " & buffFileCOD(buffFileCOD.Length - 3) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Firmware Version: " & buffFileCOD(buffFileCOD.Length - 2) & Chr(13) & Chr(10)
                            rtbTemp.Text += "Firmware for the Hardware Version: " & buffFileCOD(buffFileCOD.Length - 1) & Chr(13) & Chr(10)

                        End If

                        rtbTemp.Select(rtbTemp.Text.Length, 0)
                        rtbTemp.ScrollToCaret()

                        ' The file must match the device in hardware version, then device type,
                        ' then loader version. The first mismatch aborts with the same reset as
                        ' the timeout, before any erase command is sent.
                        If bufferRX(bufferRX(0) - 2) <> buffFileCOD(buffFileCOD.Length - 1) Then
                            iFazaKalibr = 0
                            ProgressBar1.Value = 0
                            btnUpdate.Enabled = True
                            iIndexTRXOld = 0
                            iIndexTRX = 0
                            iKolBaitRX = 0
                            iError = 0
                            Array.Resize(buffFileCOD, 0)
                            Timer1.Interval = 100
                            Timer2.Enabled = True
                            If tsmiRu.Checked Then
                                rtbTemp.Text += "Версия аппаратной части не совпадает! Отключите прибор!" & Chr(13) & Chr(10)
                            End If
                            If tsmiEn.Checked Then
                                rtbTemp.Text += "Hardware Version does not Match! Unplug the Appliance!" & Chr(13) & Chr(10)
                            End If
                            rtbTemp.Select(rtbTemp.Text.Length, 0)
                            rtbTemp.ScrollToCaret()
                            If tsmiRu.Checked Then
                                MessageBox.Show("Ошибка! Версия аппаратной части не свпадает! Отключите прибор!", "Внимание!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            If tsmiEn.Checked Then
                                MessageBox.Show("Error! Hardware Version does not Match! Unplug the Appliance!", "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            Exit Sub
                        End If
                        If bufferRX(bufferRX(0) - 3) <> buffFileCOD(buffFileCOD.Length - 4) Then
                            iFazaKalibr = 0
                            ProgressBar1.Value = 0
                            btnUpdate.Enabled = True
                            iIndexTRXOld = 0
                            iIndexTRX = 0
                            iKolBaitRX = 0
                            iError = 0
                            Array.Resize(buffFileCOD, 0)
                            Timer1.Interval = 100
                            Timer2.Enabled = True
                            If tsmiRu.Checked Then
                                rtbTemp.Text += "Тип устройства не совпадает! Отключите прибор!" & Chr(13) & Chr(10)
                            End If
                            If tsmiEn.Checked Then
                                rtbTemp.Text += "Device Type does not Match! Unplug the Appliance!" & Chr(13) & Chr(10)
                            End If
                            rtbTemp.Select(rtbTemp.Text.Length, 0)
                            rtbTemp.ScrollToCaret()
                            If tsmiRu.Checked Then
                                MessageBox.Show("Ошибка! Тип устройства не свпадает! Отключите прибор!", "Внимание!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            If tsmiEn.Checked Then
                                MessageBox.Show("Error! Device Type does not Match! Unplug the Appliance!", "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            Exit Sub
                        End If
                        If bufferRX(bufferRX(0) - 1) <> buffFileCOD(buffFileCOD.Length - 3) Then
                            iFazaKalibr = 0
                            ProgressBar1.Value = 0
                            btnUpdate.Enabled = True
                            iIndexTRXOld = 0
                            iIndexTRX = 0
                            iKolBaitRX = 0
                            iError = 0
                            Array.Resize(buffFileCOD, 0)
                            Timer1.Interval = 100
                            Timer2.Enabled = True
                            If tsmiRu.Checked Then
                                rtbTemp.Text += "Версия загрузчика не совпадает! Отключите прибор!" & Chr(13) & Chr(10)
                            End If
                            If tsmiEn.Checked Then
                                rtbTemp.Text += "Boot Version does not Match! Unplug the Appliance!" & Chr(13) & Chr(10)
                            End If
                            rtbTemp.Select(rtbTemp.Text.Length, 0)
                            rtbTemp.ScrollToCaret()
                            If tsmiRu.Checked Then
                                MessageBox.Show("Ошибка! Версия загрузчика не свпадает! Отключите прибор!", "Внимание!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            If tsmiEn.Checked Then
                                MessageBox.Show("Error! Boot Version does not Match! Unplug the Appliance!", "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            Exit Sub
                        End If
                        SerialPort1.DiscardInBuffer()
                        ' After a full match, the greeting decides the command form: A5 takes one
                        ' byte and A6 takes four bytes. In both, the final byte is 0x37 when
                        ' iFlagCDC is 1 and 0x36 otherwise, and then a single reply byte is
                        ' awaited.
                        If bufferRX(bufferRX(0)) = &HA5 Then
                            iKolBaitRX = 1
                            If iFlagCDC = 1 Then
                                bufferTX(0) = &H37
                            Else
                                bufferTX(0) = &H36
                            End If
                            SerialPort1.Write(bufferTX, 0, 1)
                        End If
                        If bufferRX(bufferRX(0)) = &HA6 Then
                            iKolBaitRX = 1
                            bufferTX(0) = &H67
                            bufferTX(1) = &H5A
                            bufferTX(2) = &HF2
                            If iFlagCDC = 1 Then
                                bufferTX(3) = &H37
                            Else
                                bufferTX(3) = &H36
                            End If
                            SerialPort1.Write(bufferTX, 0, 4)
                        End If

                        Array.Clear(bufferRX, 0, 128)
                        bufferRX(0) = 0
                        iError = 0
                        ' The 4 s interval leaves time before the next check, and the progress bar
                        ' is scaled to the whole file in bytes.
                        Timer1.Interval = 4000
                        ProgressBar1.Maximum = buffFileCOD.Length
                        If tsmiRu.Checked Then
                            rtbTemp.Text += "Внимание идет очистка Flash!" & Chr(13) & Chr(10)
                        End If
                        If tsmiEn.Checked Then
                            rtbTemp.Text += "Attention is cleaning Flash!" & Chr(13) & Chr(10)
                        End If
                        rtbTemp.Select(rtbTemp.Text.Length, 0)
                        rtbTemp.ScrollToCaret()
                        iIndexTRXOld = 0
                        iIndexTRX = 0
                        Exit Sub
                    End If

                    ' A reply ending in 58 asks for the next record. A record with length byte L
                    ' spans L + 5 bytes and its reply is judged after L + 6. For example, L = 16
                    ' at index 0 sends bytes 0–20, waits for 22 bytes, and moves iIndexTRX to 21.
                    If bufferRX(bufferRX(0)) = 58 Then
                        ' A 3- or 6-byte reply whose two bytes before the 58 are 54 then 99 only
                        ' adds the log line that loading has started.
                        If (bufferRX(0) = 3 Or bufferRX(0) = 6) And bufferRX(bufferRX(0) - 1) = 99 And bufferRX(bufferRX(0) - 2) = 54 Then
                            If tsmiRu.Checked Then
                                rtbTemp.Text += "Внимание идет загрузка данных!" & Chr(13) & Chr(10)
                            End If
                            If tsmiEn.Checked Then
                                rtbTemp.Text += "Attention is loading Data!" & Chr(13) & Chr(10)
                            End If
                            rtbTemp.Select(rtbTemp.Text.Length, 0)
                            rtbTemp.ScrollToCaret()
                        End If

                        Array.Clear(bufferRX, 0, 128)
                        SerialPort1.Write(buffFileCOD, iIndexTRX, buffFileCOD(iIndexTRX) + 5)
                        iKolBaitRX = buffFileCOD(iIndexTRX) + 6
                        ' iIndexTRXOld keeps the start of the record just sent, for the resend
                        ' branch and for the end-of-file test.
                        iIndexTRXOld = iIndexTRX
                        iIndexTRX += buffFileCOD(iIndexTRX) + 5
                        Timer1.Interval = 10
                        bufferRX(0) = 0
                        ProgressBar1.Value = iIndexTRX
                        iError = 0
                        Exit Sub
                    End If
                    ' A reply ending in 101 sends the same record again from iIndexTRXOld without
                    ' advancing. Any other newest byte leaves the bytes in place, and the next
                    ' tick appends more to them.
                    If bufferRX(bufferRX(0)) = 101 Then
                        Array.Clear(bufferRX, 0, 128)
                        SerialPort1.Write(buffFileCOD, iIndexTRXOld, buffFileCOD(iIndexTRXOld) + 5)
                        iKolBaitRX = buffFileCOD(iIndexTRXOld) + 6
                        Timer1.Interval = 10
                        bufferRX(0) = 0
                        iError = 0
                        Exit Sub
                    End If
                End If


            Case 400
                iFazaKalibr = 410
                ' One tick sends the erase command and the next sends sSbrosDat and restarts at
                ' phase 0, with no reply text checked in between.
                sEraseConfig()
            Case 410
                sSbrosDat()
                Timer1.Interval = 60
                iFazaKalibr = 0

            Case 500 'Чтение Flash
                ' The flash readout covers two windows in 32-byte blocks: 0xD000–0xD1FF (16 reads)
                ' and 0xE000–0xE0FF (8 reads). The maximum of 4352 is 0xE100 − 0xD000, and
                ' progress is measured from 0xD000, so the bar leaps across the unread gap.
                For i = 0 To buffFlash.GetUpperBound(0)
                    buffFlash(i) = 0
                Next
                iFazaKalibr = 510
                iAddrEEPROM = &HD000
                tsspsProgress.Maximum = 4352
            Case 510
                SerialPort1.DiscardInBuffer()
                psReadFLASH()
                iFazaKalibr = 520
            Case 520
                iFazaKalibr = 510
                If strPriemPoslSoobchenieKline = "Прочитаны данные FLASH" Then
                    iAddrEEPROM += 32
                    tsspsProgress.Value = iAddrEEPROM - &HD000
                    ' Reaching the end of the first window jumps straight to the second. Reaching
                    ' 0xE100 ends the read, parses the image, and returns to polling through phase
                    ' 530.
                    If iAddrEEPROM = &HD200 Then
                        iAddrEEPROM = &HE000
                    End If
                    If iAddrEEPROM < &HE100 Then
                        iFazaKalibr = 510
                        strPriemPoslSoobchenieKline = ""
                    Else
                        Timer1.Interval = 1000
                        tsspsProgress.Value = 0
                        iFazaKalibr = 530
                        psRazborkaFLASH()
                    End If
                End If
            Case 530
                iFazaKalibr = 10

            Case 600 'запись Flash
                Try
                    ' This is the same guard as the EEPROM save: if assembly fails, the sensor is
                    ' never put online.
                    psSborkaFLASH()
                Catch ex As Exception
                    sOshibkaSborki()
                    Exit Sub
                End Try
                iFazaKalibr = 610
                Timer1.Interval = 100
            Case 610
                SerialPort1.DiscardInBuffer()
                sDatOnLineOn()
                iFazaKalibr = 620
            Case 620
                iFazaKalibr = 610

                If strPriemPoslSoobchenieKline = "Датчик в OnLine" Then
                    bufferEEPROM(438) = CByte(UserPassword Mod 256)
                    bufferEEPROM(439) = CByte(CInt(UserPassword >> 8) Mod 256)
                    ' The password goes at 438/439 in both images, low byte first, and the flash
                    ' write starts at 0xD000 in 32-byte steps.
                    buffFlash(438) = CByte(UserPassword Mod 256)
                    buffFlash(439) = CByte(CInt(UserPassword >> 8) Mod 256)
                    iFazaKalibr = 630
                    tsspsProgress.Maximum = 512
                    iAddrEEPROM = &HD000
                    ikolEEPROM = 32
                End If
                If strPriemPoslSoobchenieKline = "Ошибка пароля" Then
                    iFazaKalibr = 10
                    If tsmiRu.Checked Then
                        MessageBox.Show("Пароль не верен!", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    If tsmiEn.Checked Then
                        MessageBox.Show("Password incorrect!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                If strPriemPoslSoobchenieKline = "Датчик в OnLine не тот!" Then
                    iFazaKalibr = 10
                    If tsmiRu.Checked Then
                        MessageBox.Show("Ошибка номера датчика!", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    If tsmiEn.Checked Then
                        MessageBox.Show("Sensor number error!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Case 630
                SerialPort1.DiscardInBuffer()
                ' The flash is erased first, and phases 630 and 640 alternate, reissuing the erase
                ' until its confirmation text arrives.
                psEraseFLASH()
                iFazaKalibr = 640
            Case 640
                iFazaKalibr = 630
                If strPriemPoslSoobchenieKline = "Стерта FLASH" Then
                    iFazaKalibr = 650
                End If
            Case 650
                SerialPort1.DiscardInBuffer()
                psLoadFLASH()
                iFazaKalibr = 660
            Case 660
                iFazaKalibr = 650
                If strPriemPoslSoobchenieKline = "Записаны данные FLASH" Then
                    iAddrEEPROM += 32
                    tsspsProgress.Value = iAddrEEPROM - &HD000
                    ' Sixteen confirmed blocks, 512 bytes from 0xD000 to 0xD1FF, finish the write.
                    ' Unlike the readout, the 0xE000 window is not written here.
                    If iAddrEEPROM - &HD000 = 512 Then
                        iFazaKalibr = 670
                        tsspsProgress.Value = 0
                    End If
                    strPriemPoslSoobchenieKline = ""
                End If
            Case 670
                SerialPort1.DiscardInBuffer()
                ' The sensor is then asked to reload its configuration, repeated until it
                ' confirms. Phase 690 returns to 0, so detection and readout start over.
                sReloadConfigDat()
                iFazaKalibr = 680
            Case 680
                iFazaKalibr = 670
                If strPriemPoslSoobchenieKline = "Датчик обновил конфигурацию" Then
                    iFazaKalibr = 690
                End If
            Case 690
                iFazaKalibr = 0
        End Select
    End Sub

    ''' <summary>
    ''' A value that the image cannot hold, such as an interval above 255, stops the save before
    ''' anything is sent; the polling goes on and the user is told.
    ''' </summary>
    Private Sub sOshibkaSborki()
        iFazaKalibr = 10
        sOshibkaZnacheniya()
    End Sub

    Private Sub sOshibkaZnacheniya()
        ' One message box is shown per checked language item, so with neither item checked nothing
        ' appears.
        If tsmiRu.Checked Then
            MessageBox.Show("Ошибка значения параметра! Проверьте введенные значения.", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If tsmiEn.Checked Then
            MessageBox.Show("Parameter value error! Check the entered values.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Sends command 0xF0, which phase 670 repeats until the reload confirmation arrives.
    ''' </summary>
    Private Sub sReloadConfigDat()
        ' Every request here uses the same frame: 0x54, 0x01, a command byte, then sCRCTX of
        ' bufferTXKline. Only these four bytes are written, and each request overwrites the shared
        ' buffer.
        bufferTXKline(0) = &H54
        bufferTXKline(1) = &H1
        bufferTXKline(2) = &HF0
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    ''' <summary>
    ''' Sends command 0x80, which phase 0 repeats every tick until the detection text arrives.
    ''' </summary>
    Private Sub sZaprosKonfDatchika()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = &H1
        bufferTXKline(2) = &H80
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    ''' <summary>
    ''' Uses the same four-byte frame with command byte 0x71.
    ''' </summary>
    Private Sub sZaprosDateKalibMagnetic()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = &H1
        bufferTXKline(2) = &H71
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub
    ''' <summary>
    ''' Sends command 0x73 once per polling round, from phase 10.
    ''' </summary>
    Private Sub sZaprosDateProverki()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = &H1
        bufferTXKline(2) = &H73
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub
    Private Sub sZaprosDateVar(ByVal val As UInt16)
        bufferTXKline(0) = &H54
        bufferTXKline(1) = &H1
        ' Only the low byte of val becomes the command, so 0x175 would send 0x75. Phase 15 passes
        ' values from 0x75 to 0x7B.
        bufferTXKline(2) = val Mod 256
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    ''' <summary>
    ''' Uses the same four-byte frame with command byte 0x64.
    ''' </summary>
    Private Sub sSbrosCountersDat()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = &H1
        bufferTXKline(2) = &H64
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

#End Region


End Class
