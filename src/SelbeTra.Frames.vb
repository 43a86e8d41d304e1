Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every command frame has the same layout: &amp;H54, a length byte N counting the command byte
    ''' and its data, then N bytes, then a CRC at index N+2. The frame is N+3 bytes long, so this
    ''' one is 4 bytes.
    ''' </summary>
    Private Sub sSbrosDat()
        'сбросить данные
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 1
        bufferTXKline(2) = &HFF
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    '==============erase
    Public Sub sEraseConfig()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 2
        bufferTXKline(2) = &H70
        bufferTXKline(3) = 2
        bufferTXKline(4) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 5)
    End Sub

    '===============подготовка к обмену Онлайн вкл
    Private Sub sDatOnLineOn()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 8
        bufferTXKline(2) = &H81
        ' The device number goes out little-endian. For example, &H00012345 is sent as 45 23 01
        ' 00.
        bufferTXKline(3) = CByte(NomerPriboraProduction Mod 256)
        bufferTXKline(4) = CByte((NomerPriboraProduction >> 8) Mod 256)
        bufferTXKline(5) = CByte((NomerPriboraProduction >> 16) Mod 256)
        bufferTXKline(6) = CByte((NomerPriboraProduction >> 24) Mod 256)
        bufferTXKline(7) = 1
        ' Only the low 16 bits of UserPassword are sent.
        bufferTXKline(8) = CByte(UserPassword Mod 256)
        bufferTXKline(9) = CByte((UserPassword >> 8) Mod 256)
        bufferTXKline(10) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 11)
    End Sub

    '===============подготовка к обмену Онлайн выкл
    Private Sub sDatOnLineOff()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 1
        bufferTXKline(2) = &H8F
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    '===============================================
    Private Sub sDatStartKalibr()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 1
        bufferTXKline(2) = &H61
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    '===============================================
    Private Sub sDatStopKalibr()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 1
        bufferTXKline(2) = &H62
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    '===============================================
    Private Sub sZaprosDateKalib()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 1
        bufferTXKline(2) = &H63
        bufferTXKline(3) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 4)
    End Sub

    '===============================================
    Private Sub psWriteKoeff()
        Dim btemp(3) As Byte
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 6
        bufferTXKline(2) = &H65
        ' iNomKoeffKorr must be 0..255, or CByte throws OverflowException.
        bufferTXKline(3) = CByte(iNomKoeffKorr)
        ' BitConverter uses the machine's byte order, which is little-endian on the usual Windows
        ' targets.
        btemp = BitConverter.GetBytes(sNomKoeffKorrZnach)
        '-----
        bufferTXKline(4) = btemp(0)
        bufferTXKline(5) = btemp(1)
        bufferTXKline(6) = btemp(2)
        bufferTXKline(7) = btemp(3)
        bufferTXKline(8) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 9)
    End Sub

    '===============последовательн запись в еепром
    'adr-адрес с какого, Kol- сколько байт писать
    Private Sub psLoadEEPROM(ByVal uiAdr As UInt32, ByVal uiKol As UInt32)
        'TXBuffer(2) - Nkom
        'TXBuffer(3) - AdrLo
        'TXBuffer(4) - AdrHi
        'TXBuffer(5) - Kol
        Dim i As Long
        bufferTXKline(0) = &H54
        ' The length is 4 (command, address lo, address hi, count) plus uiKol data bytes, so uiKol
        ' above 251 makes CByte throw. For example, uiKol=16 gives length 20, the CRC at index 22
        ' and a 23-byte frame.
        bufferTXKline(1) = CByte(uiKol + 4)
        bufferTXKline(2) = &H94
        bufferTXKline(3) = CByte(uiAdr Mod 256)
        bufferTXKline(4) = CByte((uiAdr >> 8) Mod 256)
        bufferTXKline(5) = CByte(uiKol)
        '-----
        For i = 0 To uiKol - 1
            ' bufferEEPROM is indexed by device address, so it must hold uiAdr+uiKol-1.
            bufferTXKline(6 + i) = bufferEEPROM(uiAdr + i)
        Next
        '-----
        bufferTXKline(uiKol + 6) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, uiKol + 7)
    End Sub

    '===============последовательн чтение из еепром
    Private Sub psReadEEPROM()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 4
        bufferTXKline(2) = &H93
        bufferTXKline(3) = CByte(iAddrEEPROM Mod &H100) 'стартовый адрес lo
        bufferTXKline(4) = CByte((iAddrEEPROM >> 8) Mod &H100) 'стартовый адрес hi
        bufferTXKline(5) = 16 'kol
        bufferTXKline(6) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 7)
    End Sub

    '===========стереть Flash
    Private Sub psEraseFLASH()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 3
        bufferTXKline(2) = &H91
        bufferTXKline(3) = CByte(iAddrEEPROM Mod &H100) 'стартовый адрес lo
        bufferTXKline(4) = CByte((iAddrEEPROM >> 8) Mod &H100) 'стартовый адрес hi
        bufferTXKline(5) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 6)
    End Sub

    '===========прочитать Flash
    Private Sub psReadFLASH()
        bufferTXKline(0) = &H54
        bufferTXKline(1) = 4
        bufferTXKline(2) = &H90
        bufferTXKline(3) = CByte(iAddrEEPROM Mod &H100) 'стартовый адрес FLASH lo
        bufferTXKline(4) = CByte((iAddrEEPROM >> 8) Mod &H100) 'стартовый адрес FLASH hi
        bufferTXKline(5) = 32 'количество байт для чтения - всегда 128 (32*4)
        bufferTXKline(6) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 7)
    End Sub

    'Запись 32 слов по адресу
    Private Sub psLoadFLASH()
        bufferTXKline(0) = &H54
        ' 36 is the 4 header bytes plus the 32 data bytes.
        bufferTXKline(1) = 36
        bufferTXKline(2) = &H92
        bufferTXKline(3) = CByte(iAddrEEPROM Mod &H100) 'стартовый адрес FLASH lo
        bufferTXKline(4) = CByte((iAddrEEPROM >> 8) Mod &H100) 'стартовый адрес FLASH hi
        bufferTXKline(5) = 32
        Dim i As Integer
        For i = 0 To 31
            ' buffFlash(0) maps to device address 53248. For example, iAddrEEPROM=53280 sends
            ' buffFlash(32..63), so iAddrEEPROM must be at least 53248.
            bufferTXKline(6 + i) = buffFlash(iAddrEEPROM + i - 53248)
        Next
        bufferTXKline(38) = sCRCTX(bufferTXKline)
        SerialPort1.Write(bufferTXKline, 0, 39)
    End Sub

    '===============удаление из буфера приема
    Sub sDelBuffRXByteKline(ByVal iKolDelByte As Integer)
        Dim i As Integer
        ' iKolDelByte must not exceed bufferRXKline(0), or the CByte below throws on a negative
        ' count. Both callers only delete bytes that are already held.
        For i = iKolDelByte + 1 To bufferRXKline(0)
            bufferRXKline(i - iKolDelByte) = bufferRXKline(i)
        Next i
        bufferRXKline(0) = CByte(bufferRXKline(0) - iKolDelByte)
    End Sub

    '============ подсчет CRC в приемном буфере
    Function sCRCRX(ByVal Paket() As Byte) As Byte

        Dim i, j As Integer '-индекс цикла
        Dim crc As Byte = &H0
        Dim next_byte As Byte = &H0
        Dim tmp As Byte = &H1
        Dim xor_poly As Byte = &H18

        ' The CRC covers the start byte, the length byte and the payload (indices 1..N+2). This is
        ' the same span as sCRCTX, shifted by the count at index 0.
        j = Paket(2) + 2
        For i = 1 To j
            next_byte = Paket(i)

            For h As Integer = 0 To 7
                If ((next_byte And tmp) Xor (crc And tmp)) > 0 Then
                    crc = crc Xor xor_poly
                    crc = crc >> 1
                    ' The shift clears bit 7, so adding &H80 cannot overflow. The step equals (crc
                    ' >> 1) Xor &H8C, a reflected CRC-8 that starts from 0.
                    crc = CByte(crc + &H80)
                Else
                    crc = crc >> 1
                End If

                next_byte = next_byte >> 1
            Next h
        Next i

        Return (crc)
    End Function

    Function sCRCTX(ByVal Paket() As Byte) As Byte

        Dim i, j As Integer '-индекс цикла
        Dim crc As Byte = &H0
        Dim next_byte As Byte = &H0
        Dim tmp As Byte = &H1
        Dim xor_poly As Byte = &H18

        ' This covers indices 0..N+1, everything before the CRC slot, so the payload must be
        ' filled before calling.
        j = Paket(1) + 1 'равен индексу BCX
        For i = 0 To j
            next_byte = Paket(i)

            For h As Integer = 0 To 7
                If ((next_byte And tmp) Xor (crc And tmp)) > 0 Then
                    crc = crc Xor xor_poly
                    crc = crc >> 1
                    crc = CByte(crc + &H80)
                Else
                    crc = crc >> 1
                End If

                next_byte = next_byte >> 1
            Next h
        Next i

        Return (crc)
    End Function

    '=============================FormBufRXKline
    '----------проверка приемного буфера по конфигу, 53 XX ZZ N1 N2 N3 CCRC
    Public Function sFormBufRXKline() As Integer
        Dim i As Integer
        Dim j As Integer

        '------ определить, сколько принято байтов в bufferRXKline
        '------ запись в буфер приема bufferRXKline
        Try
            If SerialPort1.BytesToRead > 0 Then 'есть принятые данные
                '----bufferRXKline(0) - сколько уже было записано в буфер приема
                j = SerialPort1.Read(bufferRXKline, (bufferRXKline(0) + 1), 64)
                bufferRXKline(0) = CByte(bufferRXKline(0) + j) '--- сколько уже приняли
            End If
        Catch ex As Exception

        End Try

        ' This loop leaves only through Return. Every other path drops bytes, so the held count
        ' keeps falling until it reaches a Return.
        Do
            '-----проверка иниц байты+номер запроса+ сколько байт+пакет его CRC
            If bufferRXKline(0) < 4 Then Return (0)  'если общее количество принятых символов < 4,то выходим
            If (bufferRXKline(1) = &H55) Or (bufferRXKline(1) = &H54) Then  'инициирующий байт адреса приема - "T"
                ' A length of 60 or more is taken as a false start, and the frame is resynced one
                ' byte later.
                If bufferRXKline(2) < 60 Then
                    ' A frame needs N+3 bytes. For example, with N=5 the CRC sits at index 8, so
                    ' at least 8 bytes must be held.
                    If bufferRXKline(0) >= (bufferRXKline(2) + 3) Then
                        '----проверка принятой КС
                        If bufferRXKline(bufferRXKline(2) + 3) = sCRCRX(bufferRXKline) Then
                            '----переписать не включая инициирующий байт и CRC
                            For i = 0 To bufferRXKline(2) + 2
                                ' bufferRXWorkKline(0) gets the start byte and index N+2 gets the
                                ' CRC.
                                bufferRXWorkKline(i) = bufferRXKline(i + 1)
                            Next


                            '----корректировка приемного буфера - удалить пакет данных
                            sDelBuffRXByteKline(bufferRXKline(2) + 3)
                            '-----проверка выполняется ли работа
                            If bufferRXWorkKline(0) = &H55 Then
                                Return (1)
                            Else
                                ' A valid frame that starts with &H54, the byte this program
                                ' sends, is discarded, and the scan goes on with the next bytes.
                                Array.Clear(bufferRXWorkKline, 0, bufferRXWorkKline.GetUpperBound(0))
                            End If

                        Else 'неверно подсчитана или принята CRC приема
                            sDelBuffRXByteKline(1) 'сдвинуть буфер на один байт
                        End If

                    Else
                        Return (0) 'выйти - не все байты приняты в приемный буфер
                    End If 'bufferRXKline(0) >= (bufferRXKline(2) + 3)

                Else '-----неверно задано адрес приема в пакете
                    sDelBuffRXByteKline(1)  '-удаление из буфера байта иниц>60
                End If 'bufferRXKline(2) < 60

            Else '-----неверно задан иниц байт принятого пакета
                sDelBuffRXByteKline(1)
            End If
        Loop

    End Function

End Class
