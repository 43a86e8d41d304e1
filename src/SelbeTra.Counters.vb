' Decodes a fixed run of 29 eight-byte counters from the EEPROM image held in bufferEEPROM and
' writes them into the counter labels of the form. It also reads one more counter from fixed
' addresses 314 to 321. psVaribl walks the buffer with a running offset and turns each counter
' into a Decimal. It shows each as a volume, a percentage of the fixed-address time base, or an
' hours figure, in Russian or English depending on which language menu item is checked. Besides
' the labels, it leaves running totals in dSummPod, dSummObr, dSummDif, dSummPodTime, dSummObrTime
' and dSummDifTime, stores the time base in dWorkFullTime, and enables or disables GroupBox28.
' bufferEEPROM must already hold the data before the call.
Imports System
Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing.Imaging

Partial Public Class SelbeTra
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adr is the index just before the first counter, so counters are read from Adr+1 through
    ''' Adr+232 and bufferEEPROM needs at least Adr+233 elements. Counter k (counting from 1)
    ''' occupies Adr+8k-7 through Adr+8k: four bytes of low word, then four bytes of high word. The
    ''' order of the blocks below fixes which label each counter lands in, so inserting or removing
    ''' a block shifts every later row.
    ''' </summary>
    Private Sub psVaribl(ByVal Adr As Integer)
        ' One four-byte scratch buffer is refilled for every word. Each ToUInt32 call reads all
        ' four slots, so every slot must be rewritten before each conversion, which every block
        ' below does.
        Dim VarBytes(3) As Byte
        Dim uiLowWord As UInt32

        ' After this increment Adr points at the first byte of counter 1. Throughout the method
        ' Adr is left on the last byte read, so each block begins with its own increment.
        Adr += 1


        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        ' BitConverter assembles the word in the machine's byte order, so on the usual
        ' little-endian hosts VarBytes(0) is the least significant byte.
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Dim uiHighWord As UInt32

        Adr += 1


        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        Dim dCounter As Decimal
        ' The product is computed in Decimal, so no pair of 32-bit words can overflow it. Example:
        ' high word 1 and low word 500 give 4293918720 + 500 = 4293919220. Volume rows divide by
        ' 1000000 and show three decimals, so a raw 2500000 is shown as 2.500.
        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' If neither language item is checked, the label keeps its old text, but the totals,
        ' dWorkFullTime and GroupBox28 below are still updated. If both are checked, the English
        ' line runs second and its text wins. The same holds for every label pair in this method.
        If tsmiRu.Checked = True Then lbPodNakr.Text = "Объем в режиме ""Накрутка"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbPodNakr.Text = "Volume in the Mode ""Cheat"": " & Format(dCounter / 1000000, "0.000")

        ' Counter 2 starts here at Adr+9, right after the low and high words of counter 1.
        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbPodPeregr.Text = "Объем в режиме ""Перегрузка"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbPodPeregr.Text = "Volume in the Mode ""Overload"": " & Format(dCounter / 1000000, "0.000")
        ' The Pod volume total starts here with the Overload counter. The Cheat volume from
        ' counter 1 is displayed but never added to dSummPod.
        dSummPod = dCounter


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbPodNom.Text = "Объем в режиме ""Номинальный"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbPodNom.Text = "Volume in the Mode ""Nominal"": " & Format(dCounter / 1000000, "0.000")
        ' Adds counter 3, the Nominal volume, to the running Pod total.
        dSummPod += dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbPodXX.Text = "Объем в режиме ""Холостой ход"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbPodXX.Text = "Volume in the Mode ""Idle"": " & Format(dCounter / 1000000, "0.000")
        dSummPod += dCounter

        ' The total is Overload + Nominal + Idle only. For example, raw counts 1000000, 2000000
        ' and 500000 show 3.500 even if the Cheat row is non-zero.
        If tsmiRu.Checked = True Then lbPodSumm.Text = "Суммарный объем: " & Format(dSummPod / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbPodSumm.Text = "Cumulative Volume: " & Format(dSummPod / 1000000, "0.000")

        ' This counter is read from fixed indices 314 to 321, in the same low-word, high-word
        ' layout, without touching Adr. The next block therefore continues from counter 5 at
        ' Adr+33. If Adr is small enough, these fixed bytes may coincide with bytes of the running
        ' sequence.
        VarBytes(0) = bufferEEPROM(314)
        VarBytes(1) = bufferEEPROM(315)
        VarBytes(2) = bufferEEPROM(316)
        VarBytes(3) = bufferEEPROM(317)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)
        VarBytes(0) = bufferEEPROM(318)
        VarBytes(1) = bufferEEPROM(319)
        VarBytes(2) = bufferEEPROM(320)
        VarBytes(3) = bufferEEPROM(321)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' dwf is the fixed-address counter divided by 3600000, giving the same hours unit used for
        ' the percentage rows. A raw 36000000 gives dwf = 10.
        Dim dwf As Decimal = dCounter / 3600000
        ' The sum can only be zero when both words are zero. In that case dwf is set to 1/3600,
        ' which is what a raw count of 1000 would give, so the percentage divisions below never
        ' divide by zero. Example: with this fallback, a mode counter of 1000 shows 1000 / 3600000
        ' × 100 × 3600 = 100.00.
        If dwf = 0 Then
            dwf = 0.000277777777777778D
        End If
        ' dWorkFullTime keeps the time base after the method returns, including the 1/3600
        ' fallback rather than zero when the counter is empty.
        dWorkFullTime = dwf

        ' Resumes the running offset: counter 5 (Pod Cheat time) occupies Adr+33 to Adr+40.
        Adr += 1


        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' Time share is shown with two decimals as raw / 3600000 × 100 / dwf, the same hours as
        ' dwf. With raw 3600000 and dwf 10, this shows 10.00. All supply and return time rows and
        ' their totals use the 3600000 divisor.
        If tsmiRu.Checked = True Then lbPodNakrTime.Text = "В режиме ""Накрутка"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbPodNakrTime.Text = "In the Mode ""Cheat"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")

        Adr += 1


        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbPodPeregrTime.Text = "В режиме ""Перегрузка"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbPodPeregrTime.Text = "In the Mode ""Overload"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' The Pod time total is seeded with the Overload time. Like the volume total, it leaves
        ' out the Cheat row.
        dSummPodTime = dCounter

        Adr += 1


        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbPodNomTime.Text = "В режиме ""Номинальный"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbPodNomTime.Text = "In the Mode ""Nominal"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' Adds the Nominal time counter to the Pod time total.
        dSummPodTime += dCounter

        Adr += 1


        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbPodXXTime.Text = "В режиме ""Холостой ход"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbPodXXTime.Text = "In the Mode ""Idle"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' Adds the Idle time counter, completing the three modes that the summary row below
        ' covers.
        dSummPodTime += dCounter

        ' The summary is computed from the summed raw counts, so it equals the sum of the three
        ' unrounded percentages rather than the sum of the displayed, rounded ones. Example: raws
        ' 1800000, 1800000 and 0 with dwf 1 show 100.00.
        If tsmiRu.Checked = True Then lbPodSummTime.Text = "Суммарный по 3 режимам: " & Format(dSummPodTime / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbPodSummTime.Text = "Summary 3 modes: " & Format(dSummPodTime / 3600000 * 100 / dwf, "0.00")

        ' The Obr group starts here with counter 9 at Adr+65. It repeats the Pod layout: four
        ' volume counters, then four time counters.
        Adr += 1

        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' Counter 9, the Obr Cheat volume, is displayed only and is not part of dSummObr.
        If tsmiRu.Checked = True Then lbObrNakr.Text = "Объем в режиме ""Накрутка"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbObrNakr.Text = "Volume in the Mode ""Cheat"": " & Format(dCounter / 1000000, "0.000")

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbObrPeregr.Text = "Объем в режиме ""Перегрузка"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbObrPeregr.Text = "Volume in the Mode ""Overload"": " & Format(dCounter / 1000000, "0.000")
        ' dSummObr is reset here from the Overload volume. Any value left from an earlier call is
        ' discarded.
        dSummObr = dCounter


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbObrNom.Text = "Объем в режиме ""Номинальный"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbObrNom.Text = "Volume in the Mode ""Nominal"": " & Format(dCounter / 1000000, "0.000")
        ' Adds the Obr Nominal volume to the running total.
        dSummObr += dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbObrXX.Text = "Объем в режиме ""Холостой ход"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbObrXX.Text = "Volume in the Mode ""Idle"": " & Format(dCounter / 1000000, "0.000")
        ' Adds the Obr Idle volume, which completes the three-mode total shown next.
        dSummObr += dCounter

        ' Like the Pod total, this covers the Overload, Nominal and Idle volumes and excludes
        ' Cheat.
        If tsmiRu.Checked = True Then lbObrSumm.Text = "Суммарный объем: " & Format(dSummObr / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbObrSumm.Text = "Total Volume: " & Format(dSummObr / 1000000, "0.000")

        ' Counter 13 at Adr+97 begins the four Obr time counters. Each is shown as a percentage of
        ' dwf.
        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord

        ' Shows the Obr Cheat time share, which is not included in dSummObrTime.
        If tsmiRu.Checked = True Then lbObrNakrTime.Text = "В режиме ""Накрутка"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbObrNakrTime.Text = "In the Mode ""Cheat"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbObrPeregrTime.Text = "В режиме ""Перегрузка"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbObrPeregrTime.Text = "In the Mode ""Overload"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' dSummObrTime is overwritten from the Overload time, so totals from earlier calls do not
        ' accumulate.
        dSummObrTime = dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbObrNomTime.Text = "В режиме ""Номинальный"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbObrNomTime.Text = "In the Mode ""Nominal"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' Adds the Obr Nominal time to the running time total.
        dSummObrTime += dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbObrXXTime.Text = "В режиме ""Холостой ход"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbObrXXTime.Text = "In the Mode ""Idle"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")

        ' The Idle time is added after its label is written. Either order gives the same total,
        ' since the label uses only dCounter.
        dSummObrTime += dCounter

        ' The total time share for the three modes is computed from summed raw counts against the
        ' same dwf as the individual rows.
        If tsmiRu.Checked = True Then lbObrSummTime.Text = "Суммарный по 3 режимам: " & Format(dSummObrTime / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbObrSummTime.Text = "Summary 3 modes: " & Format(dSummObrTime / 3600000 * 100 / dwf, "0.00")

        ' The Dif group starts with counter 17 at Adr+129. It has four volume counters plus a
        ' Negative volume, then four time counters plus a Negative time.
        Adr += 1

        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)


        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' Counter 17, the Dif Cheat volume, is displayed only and is not added to dSummDif.
        If tsmiRu.Checked = True Then lbDifNakr.Text = "Объем в режиме ""Накрутка"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbDifNakr.Text = "Volume in the Mode ""Cheat"": " & Format(dCounter / 1000000, "0.000")

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifPeregr.Text = "Объем в режиме ""Перегрузка"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbDifPeregr.Text = "Volume in the Mode ""Overload"": " & Format(dCounter / 1000000, "0.000")
        ' dSummDif is reset from the Overload volume. It ends up holding Overload + Nominal +
        ' Idle.
        dSummDif = dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifNom.Text = "Объем в режиме ""Номинальный"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbDifNom.Text = "Volume in the Mode ""Nominal"": " & Format(dCounter / 1000000, "0.000")
        ' Adds the Dif Nominal volume to the running total.
        dSummDif += dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifXX.Text = "Объем в режиме ""Холостой ход"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbDifXX.Text = "Volume in the Mode ""Idle"": " & Format(dCounter / 1000000, "0.000")
        ' Adds the Dif Idle volume, which completes dSummDif before the test below.
        dSummDif += dCounter

        If tsmiRu.Checked = True Then lbDifSumm.Text = "Суммарный объем: " & Format(dSummDif / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbDifSumm.Text = "Total Volume: " & Format(dSummDif / 1000000, "0.000")
        ' The test uses the raw sum, not the displayed value divided by 1000000. Because every
        ' counter is a whole number, any total of 1 or more disables GroupBox28. Only a zero total
        ' enables it, so even a raw 1, displayed as 0.000, disables the group.
        If dSummDif > 0.1 Then GroupBox28.Enabled = False Else GroupBox28.Enabled = True

        ' Counter 21 at Adr+161 is the Negative volume. It is shown but added to no total, and it
        ' does not affect GroupBox28.
        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifOtr.Text = "Объем в режиме ""Отрицательный"": " & Format(dCounter / 1000000, "0.000")
        If tsmiEn.Checked = True Then lbDifOtr.Text = "Volume in the Mode ""Negative"": " & Format(dCounter / 1000000, "0.000")

        ' Counter 22 at Adr+169 begins the Dif time counters, shown as percentages of dwf like the
        ' Pod and Obr rows.
        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' The Dif Cheat time share is displayed only and stays out of dSummDifTime.
        If tsmiRu.Checked = True Then lbDifNakrTime.Text = "В режиме ""Накрутка"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbDifNakrTime.Text = "In the Mode ""Cheat"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifPeregrTime.Text = "В режиме ""Перегрузка"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbDifPeregrTime.Text = "In the Mode ""Overload"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' dSummDifTime is overwritten with the Overload time, which starts a fresh three-mode
        ' total.
        dSummDifTime = dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifNomTime.Text = "В режиме ""Номинальный"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbDifNomTime.Text = "In the Mode ""Nominal"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' Adds the Dif Nominal time to the running total.
        dSummDifTime += dCounter

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifXXTime.Text = "В режиме ""Холостой ход"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbDifXXTime.Text = "In the Mode ""Idle"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' Adds the Dif Idle time, completing the three-mode total shown next.
        dSummDifTime += dCounter

        ' The Negative time read next is not part of this summary, which covers only Overload,
        ' Nominal and Idle.
        If tsmiRu.Checked = True Then lbDifSummTime.Text = "Суммарный по 3 режимам: " & Format(dSummDifTime / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbDifSummTime.Text = "Summary 3 modes: " & Format(dSummDifTime / 3600000 * 100 / dwf, "0.00")

        ' Counter 26 at Adr+201 is the Negative time. It is shown as a percentage of dwf and not
        ' added to any total.
        Adr += 1

        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord
        If tsmiRu.Checked = True Then lbDifOtrTime.Text = "В режиме ""Отрицательный"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        If tsmiEn.Checked = True Then lbDifOtrTime.Text = "In the Mode ""Negative"": " & Format(dCounter / 3600000 * 100 / dwf, "0.00")
        ' Counter 27 at Adr+209 is shown as absolute hours with one decimal rather than as a
        ' percentage, so it does not depend on dwf.
        Adr += 1

        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' The hours figure is the raw count divided by 3600000. For example, 7200000 shows 2.0 and
        ' 5400000 shows 1.5.
        If tsmiRu.Checked = True Then lbVmeshTime.Text = "Время в режиме ""Вмешательство"": " & Format(dCounter / 3600000, "0.0") & " ч."
        If tsmiEn.Checked = True Then lbVmeshTime.Text = "Time in the Mode ""Intervention"": " & Format(dCounter / 3600000, "0.0") & " h."

        ' Counter 28 at Adr+217 is read from the running offset and is separate from the
        ' fixed-address counter used for dwf. The two are decoded independently.
        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)

        dCounter = uiHighWord * 4293918720D + uiLowWord
        ' Same hours scaling as the row above, one decimal. A raw 36000000 shows 10.0.
        If tsmiRu.Checked = True Then lbWorkTime.Text = "Общее время работы: " & Format(dCounter / 3600000, "0.0") & " ч."
        If tsmiEn.Checked = True Then lbWorkTime.Text = "Total Time of Work: " & Format(dCounter / 3600000, "0.0") & " h."

        ' Counter 29 occupies Adr+225 to Adr+232. Its last byte is the highest index this method
        ' reads through the running offset.
        Adr += 1

        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiLowWord = BitConverter.ToUInt32(VarBytes, 0)

        Adr += 1
        VarBytes(0) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(1) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(2) = bufferEEPROM(Adr)
        Adr += 1
        VarBytes(3) = bufferEEPROM(Adr)
        uiHighWord = BitConverter.ToUInt32(VarBytes, 0)
        dCounter = uiHighWord * 4293918720D + uiLowWord

        ' This last row uses the volume scaling: divide by 1000000, three decimals, followed by a
        ' unit suffix. A raw 1234567 is shown as 1.235.
        If tsmiRu.Checked = True Then lbVmeshInterfase.Text = "Вмешательство в интерфейс: " & Format(dCounter / 1000000, "0.000") & " л."
        If tsmiEn.Checked = True Then lbVmeshInterfase.Text = "Intervention  in the Interface: " & Format(dCounter / 1000000, "0.000") & " l."
    End Sub

End Class
