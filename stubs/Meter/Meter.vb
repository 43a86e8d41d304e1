' Stand-in for the fuel-flow meter, a device that cannot be had here. A console program that opens
' the serial port named on its command line and answers the configurator's requests from its own
' memory and state: identification, EEPROM and flash reads and writes behind the OnLine password,
' coefficients, configuration reload and erase, reset, and live values and counters from a
' simulated engine, and the loader that a reset starts, which takes a firmware update. It prints
' one line per request it handles.
'
' Usage: Meter.exe port [--type 11] [--supply 120] [--return 100] [--intervention]
'   --type          device type, hex; 30-39 and 40-49 keep their configuration in flash
'   --supply        supply flow, l/h; --return: return flow, l/h
'   --intervention  the intervention sensor is on
Imports System.Globalization
Imports System.IO.Ports

Module Meter
    Const ProductionNumber As UInteger = 4660
    Const SerialNumber As UInteger = 123456
    Const HardwareVersion As Byte = 11, FirmwareVersion As Byte = 21, ProtocolVersion As Byte = 11, LoaderVersion As Byte = 30
    Const SupplyTemperature As Single = 45.5F, ReturnTemperature As Single = 38.5F

    Dim port As SerialPort
    Dim deviceType As Byte = &H11
    Dim supplyFlow As Double = 120, returnFlow As Double = 100
    Dim intervention As Boolean
    Dim eeprom(1023) As Byte
    Dim flash(&HFFFF) As Byte
    Dim online, afterReset As Boolean
    Dim firmware As New List(Of Byte)

    ' The engine's counters, per mode: idle, nominal, overload, cheat, negative.
    Dim clock As Stopwatch = Stopwatch.StartNew()
    Dim lastSeconds, volume, totalSeconds, interventionSeconds As Double
    Dim difVolume(4), supplyVolume(3), returnVolume(3), modeSeconds(4) As Double

    Sub Main(args As String())
        For i = 1 To args.Length - 1
            Select Case args(i)
                Case "--type" : i += 1 : deviceType = Convert.ToByte(args(i), 16)
                Case "--supply" : i += 1 : supplyFlow = Double.Parse(args(i), CultureInfo.InvariantCulture)
                Case "--return" : i += 1 : returnFlow = Double.Parse(args(i), CultureInfo.InvariantCulture)
                Case "--intervention" : intervention = True
            End Select
        Next
        FactoryDefaults()
        port = New SerialPort(args(0), 19200)
        port.Open()
        Console.WriteLine("meter {0:X2} on {1}", deviceType, args(0))
        Do
            Dim first = port.ReadByte()
            If afterReset And first = 90 Then first = Loader()
            afterReset = False
            If first <> &H54 Then Continue Do
            Dim length = port.ReadByte()
            Dim frame(length + 2) As Byte
            frame(0) = &H54
            frame(1) = CByte(length)
            For i = 2 To length + 2
                frame(i) = CByte(port.ReadByte())
            Next
            If frame(length + 2) = Crc(frame, length + 2) Then Handle(frame(2), frame.Skip(3).Take(length - 1).ToArray())
        Loop
    End Sub

    Function FlashFamily() As Boolean
        Return deviceType >= &H30 And deviceType <= &H39 Or deviceType >= &H40 And deviceType <= &H49
    End Function

    ''' <summary>The configuration: EEPROM 0-511, or flash &amp;HD000-&amp;HD1FF in the same layout.</summary>
    Function Config() As Byte()
        Return If(FlashFamily(), flash, eeprom)
    End Function

    Function ConfigBase() As Integer
        Return If(FlashFamily(), &HD000, 0)
    End Function

    Function ConfigWord(offset As Integer) As Integer
        Return BitConverter.ToUInt16(Config(), ConfigBase() + offset)
    End Function

    Sub FactoryDefaults()
        Dim image(511) As Byte
        Dim rates = {18, 36, 72, 144, 288}
        For i = 0 To 4
            ' 5 ml per period; the rate shown is 36000 * ml / period, or ml / 10 * 1179648 / period
            ' for the types whose pulse constant is 32768.
            Dim period = BitConverter.GetBytes(CUInt(If(FlashFamily(), 589824, 180000) / rates(i)))
            period.CopyTo(image, 4 * i)
            period.CopyTo(image, 40 + 4 * i)
            BitConverter.GetBytes(5000).CopyTo(image, 20 + 4 * i)
            BitConverter.GetBytes(5000).CopyTo(image, 60 + 4 * i)
        Next
        ' Thresholds, l/h: cheat, overload, idle for supply, return and difference.
        Dim thresholds = {600, 400, 30, 600, 400, 30, 300, 150, 5}
        For i = 0 To 8
            BitConverter.GetBytes(CUShort(thresholds(i))).CopyTo(image, 80 + 2 * i)
        Next
        image(330) = &H40
        BitConverter.GetBytes(10000).CopyTo(image, 334)
        For i = 0 To 8
            BitConverter.GetBytes(1.0F).CopyTo(image, 366 + 4 * i)
        Next
        BitConverter.GetBytes(0.00095F).CopyTo(image, 402)
        BitConverter.GetBytes(20.0F).CopyTo(image, 406)
        BitConverter.GetBytes(CUShort(1111)).CopyTo(image, 438)
        image(458) = 15
        image(459) = 7
        BitConverter.GetBytes(CUShort(2026)).CopyTo(image, 460)
        BitConverter.GetBytes(-50000).CopyTo(image, 486)
        image(490) = 1
        image(491) = 2
        image(492) = 10
        image(493) = 1
        BitConverter.GetBytes(19200).CopyTo(image, 494)
        Array.Clear(eeprom, 0, eeprom.Length)
        Array.Clear(flash, 0, flash.Length)
        image.CopyTo(Config(), ConfigBase())
        volume = 0 : totalSeconds = 0 : interventionSeconds = 0
        For Each counters In {difVolume, supplyVolume, returnVolume, modeSeconds}
            Array.Clear(counters, 0, counters.Length)
        Next
    End Sub

    Sub Handle(command As Byte, d As Byte())
        Console.WriteLine("{0:X2} {1}", command, BitConverter.ToString(d))
        Advance()
        Select Case command
            Case &H80
                Reply(command, BitConverter.GetBytes(ProductionNumber).Concat(BitConverter.GetBytes(SerialNumber)) _
                    .Concat({deviceType, HardwareVersion, FirmwareVersion, ProtocolVersion, 1}))
            Case &H93, &H90
                Dim memory = If(command = &H93, eeprom, flash)
                Reply(command, d.Take(3).Concat(memory.Skip(d(0) + d(1) * 256).Take(d(2))))
            Case &H94, &H92
                If online Then Array.Copy(d, 3, If(command = &H94, eeprom, flash), d(0) + d(1) * 256, d(2))
                Reply(command, {d(0), d(1), CByte(If(online, 1, 0))})
            Case &H91
                Dim address = d(0) + d(1) * 256
                If online Then
                    For i = address To address + 511
                        flash(i) = &HFF
                    Next
                End If
                Reply(command, If(online, d.Take(2), New Byte(1) {}))
            Case &H81
                Dim passwordRight = d(5) + d(6) * 256 = ConfigWord(438)
                online = passwordRight And BitConverter.ToUInt32(d, 0) = ProductionNumber
                Reply(command, BitConverter.GetBytes(ProductionNumber).Concat({1, If(passwordRight, d(5), 0), If(passwordRight, d(6), 0)}))
            Case &H65
                Array.Copy(d, 1, Config(), ConfigBase() + 366 + 4 * d(0), 4)
                Reply(command, {})
            Case &HF0
                Reply(command, {1})
            Case &H70
                FactoryDefaults()
            Case &HFF
                online = False
                afterReset = True
            Case &H73
                Dim impulses = If(FlashFamily(), 32768, 10000)
                Dim status = If(intervention, 1, 0) Or &H100 << Mode()
                ' The program computes a flow as impulses / t1 * 3600 * t2 / 1000000 l/h.
                Reply(command, {CInt(volume), impulses * 36, CInt(supplyFlow * 10000), impulses * 36, CInt(returnFlow * 10000)} _
                    .SelectMany(AddressOf BitConverter.GetBytes) _
                    .Concat(BitConverter.GetBytes(SupplyTemperature)).Concat(BitConverter.GetBytes(ReturnTemperature)) _
                    .Concat(BitConverter.GetBytes(status)))
            Case &H75 To &H7B
                Dim values = {({0, 0, 0, 0, 0, 0, interventionSeconds, totalSeconds}), Hundredths(difVolume), Hundredths(supplyVolume),
                              Hundredths(returnVolume), modeSeconds, modeSeconds.Take(4).ToArray(), modeSeconds.Take(4).ToArray()}(command - &H75)
                Dim data(31) As Byte
                values.Select(Function(v) CInt(Math.Floor(v))).SelectMany(AddressOf BitConverter.GetBytes).ToArray().CopyTo(data, 0)
                Reply(command, data)
        End Select
    End Sub

    ''' <summary>
    ''' The loader, started by a byte 90 after a reset. It answers each 90 with five bytes: 90, its
    ''' device type, hardware and loader versions, and &amp;HA5 (loader 3.0). &amp;H36 (.cod) or &amp;H37
    ''' (.cdc) erases its program area, answered "6c:"; then each block, a length byte N and N + 4
    ''' more bytes, is kept and answered with its own bytes and ":", until the block of length 0
    ''' ends the update. Any other byte before the erase leaves the loader and goes to the meter.
    ''' </summary>
    Function Loader() As Integer
        Dim command = 90
        While command = 90
            Console.WriteLine("loader {0:X2} {1} {2}", deviceType, HardwareVersion, LoaderVersion)
            port.Write(New Byte() {90, deviceType, HardwareVersion, LoaderVersion, &HA5}, 0, 5)
            command = port.ReadByte()
        End While
        If command <> &H36 And command <> &H37 Then Return command
        Console.WriteLine("loader erase {0:X2}", command)
        firmware.Clear()
        port.Write("6c:")
        Dim blocks = 0, length As Integer
        Do
            length = port.ReadByte()
            Dim block(length + 4) As Byte
            block(0) = CByte(length)
            For i = 1 To block.Length - 1
                block(i) = CByte(port.ReadByte())
            Next
            firmware.AddRange(block)
            blocks += 1
            Console.WriteLine("loader block {0}", length)
            port.Write(block.Concat(New Byte() {58}).ToArray(), 0, block.Length + 1)
        Loop Until length = 0
        Console.WriteLine("loader done: {0} blocks, {1} bytes", blocks, firmware.Count)
        Return -1
    End Function

    Function Hundredths(counters As Double()) As Double()
        Return counters.Select(Function(v) v * 100).ToArray()
    End Function

    ''' <summary>Idle, nominal or overload, from the difference flow against the thresholds.</summary>
    Function Mode() As Integer
        Dim difference = supplyFlow - returnFlow
        If difference < ConfigWord(96) Then Return 0
        If difference >= ConfigWord(94) Then Return 2
        Return 1
    End Function

    ''' <summary>Runs the engine from the previous request to now.</summary>
    Sub Advance()
        Dim seconds = clock.Elapsed.TotalSeconds
        Dim hours = (seconds - lastSeconds) / 3600
        Dim m = Mode()
        volume += (supplyFlow - returnFlow) * hours * 1000000
        difVolume(m) += (supplyFlow - returnFlow) * hours
        supplyVolume(m) += supplyFlow * hours
        returnVolume(m) += returnFlow * hours
        modeSeconds(m) += seconds - lastSeconds
        totalSeconds += seconds - lastSeconds
        If intervention Then interventionSeconds += seconds - lastSeconds
        lastSeconds = seconds
    End Sub

    Sub Reply(command As Byte, data As IEnumerable(Of Byte))
        Dim frame = New Byte() {&H55, CByte(data.Count() + 1), command}.Concat(data).Concat({0}).ToArray()
        frame(frame.Length - 1) = Crc(frame, frame.Length - 1)
        port.Write(frame, 0, frame.Length)
    End Sub

    ''' <summary>The frames' CRC-8 (reflected polynomial &amp;H8C, from 0) over the first count bytes.</summary>
    Function Crc(frame As Byte(), count As Integer) As Byte
        Dim value = 0
        For i = 0 To count - 1
            Dim b As Integer = frame(i)
            For bit = 0 To 7
                value = If(((value Xor b) And 1) <> 0, (value >> 1) Xor &H8C, value >> 1)
                b >>= 1
            Next
        Next
        Return CByte(value)
    End Function
End Module
