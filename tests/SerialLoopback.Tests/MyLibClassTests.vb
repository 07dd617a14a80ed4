Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class MyLibClassTests

    ''' <summary>
    ''' xUnit builds a new test-class object for each test, so this instance carries no state from
    ''' one test to the next.
    ''' </summary>
    Private ReadOnly myLib As New MyLibClass

    <Fact>
    Public Sub FormatEngPicksThePrefixAndDigits()
        ' The value is scaled into a 1–1000 range and given a metric prefix, and the second
        ' argument sets the decimals: 4700 becomes 4.7 with "k".
        Assert.Equal("4.7 k", myLib.FormatEng(4700, 1))
        Assert.Equal("2.50 M", myLib.FormatEng(2500000, 2))
        ' With no prefix, a space still follows the number, and zero decimals prints no point.
        Assert.Equal("12 ", myLib.FormatEng(12, 0))
        Assert.Equal("4.7 m", myLib.FormatEng(0.0047, 1))
        Assert.Equal("-3.3 u", myLib.FormatEng(-0.0000033, 1))
        ' Zero is printed with no trailing space.
        Assert.Equal("0.0", myLib.FormatEng(0, 1))
        ' Values past the prefix range fall back to exponent form and keep the trailing space.
        Assert.Equal("1.5E12 ", myLib.FormatEng(1.5E+12, 1))
        Assert.Equal("2.0E-18 ", myLib.FormatEng(2.0E-18, 1))
    End Sub

    <Fact>
    Public Sub GetEngDivReadsTheFirstLetterCaseSensitively()
        ' Only the first letter counts, so "kHz" gives 1000. "M" and "m" differ, and an unknown or
        ' empty string divides by 1.
        Assert.Equal(1000000.0, myLib.GetEngDiv("M"))
        Assert.Equal(0.001, myLib.GetEngDiv("m"))
        Assert.Equal(1000.0, myLib.GetEngDiv("kHz"))
        Assert.Equal(1.0, myLib.GetEngDiv("x"))
        Assert.Equal(1.0, myLib.GetEngDiv(""))
    End Sub

    <Fact>
    Public Sub ConversionsBetweenBasesPadAndMarkTooLongInput()
        Assert.Equal(255, myLib.HexToDec("FF"))
        Assert.Equal("000A", myLib.DecToHex(10, 4))
        ' The width pads but never cuts: 511 needs three digits, so a width of 2 still gives
        ' "1FF".
        Assert.Equal("1FF", myLib.DecToHex(511, 2))
        Assert.Equal("00000101", myLib.DecToBin(5, 8))
        ' The sign is dropped, so -10 comes out as the binary digits of 10.
        Assert.Equal("1010", myLib.DecToBin(-10))
        Assert.Equal("00001010", myLib.HexToBin("A", 8))
        Assert.Equal(5, myLib.BinToDec("101"))
        ' Seventeen binary digits are refused with -1 instead of a value.
        Assert.Equal(-1, myLib.BinToDec(New String("1"c, 17)))
        Assert.Equal("FF", myLib.BinToHex("11111111"))
    End Sub

    <Fact>
    Public Sub ValidatorsKeepToTheirBounds()
        Assert.True(myLib.ValidHex("1F"))
        Assert.True(myLib.ValidHex("0A"))
        Assert.True(myLib.ValidHex("0"))
        Assert.True(myLib.ValidHex("00"))
        Assert.False(myLib.ValidHex("AG"))
        ' Only uppercase digits pass, and the empty string fails.
        Assert.False(myLib.ValidHex("ff"))
        Assert.False(myLib.ValidHex(""))
        Assert.True(myLib.ValidBin("0110"))
        Assert.False(myLib.ValidBin("0120"))
        ' The bounds are inclusive: 0–255 for a byte and up to 65535 for a word.
        Assert.True(myLib.ValidByteValue(255))
        Assert.False(myLib.ValidByteValue(256))
        Assert.False(myLib.ValidByteValue(-1))
        Assert.True(myLib.ValidWordValue(65535))
        Assert.False(myLib.ValidWordValue(65536))
    End Sub

    <Fact>
    Public Sub LogFileBesideTheExecutableTakesEntriesOnceEnabled()
        Dim log As New MyLibClass.LogFileClass
        ' The log name is the executable's path with its extension swapped for ".log".
        Assert.Equal(Path.ChangeExtension(Application.ExecutablePath, ".log"), log.FileName)

        ' While the log is disabled, Add writes nothing, so no file appears.
        log.Add("ignored" & vbCrLf)
        Assert.False(File.Exists(log.FileName))

        log.Enable = True
        log.Add("first" & vbCrLf)
        log.Add("second" & vbCrLf)
        Dim entries = File.ReadAllLines(log.FileName)
        Assert.Equal(2, entries.Length)
        ' Each line starts with a month/day/year, 12-hour timestamp with AM or PM, followed by ":
        ' " and the text.
        Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d [AP]M: first$", entries(0))
        Assert.EndsWith(": second", entries(1))

        ' Clear deletes the file rather than emptying it.
        log.Clear()
        Assert.False(File.Exists(log.FileName))
    End Sub

    <Fact>
    Public Sub DelayMsWaitsAtLeastTheTimeAsked()
        Dim watch = Stopwatch.StartNew()
        myLib.DelayMs(50)
        ' Only a lower bound is checked, because the wait may overrun.
        Assert.True(watch.Elapsed.TotalMilliseconds >= 50)
    End Sub

    <Fact>
    Public Sub PreFormsReturnTheValueAfterTheStepAndPostFormsBefore()
        ' The value is passed by reference and comes back as a Double: PostInc returns 6 and
        ' leaves 7, PreDec by 2 gives 5, and PostDec returns 5 and leaves 4.
        Dim value As Object = 5
        Assert.Equal(6.0, myLib.PreInc(value))
        Assert.Equal(6.0, myLib.PostInc(value))
        Assert.Equal(7.0, value)
        Assert.Equal(5.0, myLib.PreDec(value, 2))
        Assert.Equal(5.0, myLib.PostDec(value))
        Assert.Equal(4.0, value)
    End Sub
End Class
