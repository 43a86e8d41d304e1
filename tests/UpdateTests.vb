Imports System.IO
Imports Xunit

Public Class UpdateTests
    ''' <summary>
    ''' Writes a firmware file: blocks, each a length byte 16 and 20 more bytes, the block of length
    ''' 0, and the trailer: device type, loader version, firmware version, hardware version.
    ''' </summary>
    Private Shared Function Firmware(folder As String, name As String, type As Byte, hardware As Byte) As String
        ' 40 blocks of 21 bytes make 840. The 5 zero bytes bring this to 845 and the 4-byte
        ' trailer to 849, the file length the progress bar later takes as its maximum.
        Dim bytes As New List(Of Byte)
        For i = 1 To 40
            bytes.Add(16)
            ' Block i carries the bytes i to i+19, so the last block holds 40 to 59.
            bytes.AddRange(Enumerable.Range(i, 20).Select(Function(b) CByte(b)))
        Next
        bytes.AddRange(New Byte(4) {})
        ' &H11 is 17, which is how the log shows the type. The values 30 and 22 appear as the
        ' loader and firmware versions.
        bytes.AddRange(New Byte() {type, 30, 22, hardware})
        Dim file = Path.Combine(folder, name)
        IO.File.WriteAllBytes(file, bytes.ToArray())
        Return file
    End Function

    <Fact>
    Public Sub AFileForTheMetersTypeAndHardwareIsLoadedThroughItsLoader()
        Using s As New Session("--type 11")
            Dim f = s.Form
            s.WaitForRead()
            s.Click(f.btnUpdate)
            ' Answer puts the path into the file dialog's name box and presses Open.
            s.Answer("Open", Firmware(s.Folder, "update.cod", &H11, 11))
            Session.WaitFor(Function() s.OnUi(Function() f.ProgressBar1.Value) > 0)
            Session.WaitFor(Function() s.OnUi(Function() f.rtbTemp.Text).Contains("Обновление прошло успешно."))
            Dim log = s.OnUi(Function() f.rtbTemp.Text)
            For Each line In {"Loader: 3.0", "Тип устройства: 17", "Версия аппаратной части: 11", "Версия загрузчика в устройстве: 30",
                              "Прошивка для типа устройства: 17", "Прошивка для версии загрузчика: 30", "Версия загружаемой прошивки: 22",
                              "Прошивка для версии аппаратной части: 11", "Внимание идет очистка Flash!", "Внимание идет загрузка данных!"}
                Assert.Contains(line, log)
            Next
            ' After success the bar keeps its maximum of 849 and drops back to 0, and the button
            ' is enabled again.
            Assert.Equal({849, 0}, s.OnUi(Function() {f.ProgressBar1.Maximum, f.ProgressBar1.Value}))
            Assert.True(s.OnUi(Function() f.btnUpdate.Enabled))
            Dim lines = s.MeterLines()
            ' The meter program counts 41 blocks and 845 bytes: the 40 data blocks plus the zero
            ' block, without the trailer.
            Assert.Equal(41, lines.Count(Function(l) l.StartsWith("loader block")))
            ' The wait starts at the loader's last line, so only a read after the load counts.
            s.WaitForRead(Array.IndexOf(lines, "loader done: 41 blocks, 845 bytes"))
        End Using
    End Sub

    <Fact>
    Public Sub AFileForAnotherTypeOrHardwareOrTooShortOrACancelErasesNothing()
        Using s As New Session("--type 11", "Eng")
            Dim f = s.Form
            s.WaitForRead()
            ' The meter is type 17 with hardware 11, so the &H12 file misses on type and the 12
            ' file misses on hardware.
            For Each file In {Firmware(s.Folder, "type.cod", &H12, 11), Firmware(s.Folder, "hardware.cod", &H11, 12)}
                Dim mismatch = If(file.EndsWith("type.cod"), "Device Type does not Match!", "Hardware Version does not Match!")
                Dim since = s.MeterLines().Length
                s.Click(f.btnUpdate)
                s.Answer("Open", file)
                Assert.Contains("Error! " & mismatch, s.Answer("OK"))
                Assert.Contains(mismatch, s.OnUi(Function() f.rtbTemp.Text))
                Assert.True(s.OnUi(Function() f.btnUpdate.Enabled))
                ' After either mismatch the program reads the meter again.
                s.WaitForRead(since)
            Next
            Assert.DoesNotContain(s.MeterLines(), Function(l) l.StartsWith("loader erase"))
            Dim shortFile = Path.Combine(s.Folder, "short.cod")
            ' Three bytes are too short even for the trailer. This file, and the cancelled choice
            ' below, leave the log unchanged and send no line starting with FF.
            IO.File.WriteAllBytes(shortFile, {1, 2, 3})
            Dim before = s.MeterLines().Length
            Dim text = s.OnUi(Function() f.rtbTemp.Text)
            s.Click(f.btnUpdate)
            s.Answer("Open", shortFile)
            s.Click(f.btnUpdate)
            s.Answer("Cancel")
            Threading.Thread.Sleep(1000)
            Assert.DoesNotContain(s.MeterLines().Skip(before), Function(l) l.StartsWith("FF"))
            Assert.Equal(text, s.OnUi(Function() f.rtbTemp.Text))
            Assert.True(s.OnUi(Function() f.btnUpdate.Enabled))
        End Using
    End Sub
End Class
