' Scales and formats numbers with engineering prefixes, converts between hex, decimal and binary
' text, validates such input, and offers small delay and increment helpers. HexToBin chains
' HexToDec into DecToBin, and BinToHex chains BinToDec into Hex. The nested log class writes
' timestamped text to a file beside the executable. Its constructor deletes any existing log, and
' Add writes nothing until Enable is set to True.
Imports system.io

Public Class MyLibClass
    ''' <summary>
    ''' Only the first character is read, and case matters: "M" gives 1e6 but "m" gives 1e-3, while
    ''' "K" and "k" both give 1e3. Empty text or any other letter yields 1, so "kOhm" gives 1000 and
    ''' "Ohm" gives 1.
    ''' </summary>
    Public Function GetEngDiv(ByVal engChar As String) As Double
        Select Case Left(engChar, 1)
            Case "Y"
                GetEngDiv = 1.0E+24
            Case "Z"
                GetEngDiv = 1.0E+21
            Case "E"
                GetEngDiv = 1.0E+18
            Case "P"
                GetEngDiv = 1.0E+15
            Case "T"
                GetEngDiv = 1.0E+12
            Case "G"
                GetEngDiv = 1.0E+9
            Case "M"
                GetEngDiv = 1.0E+6
            Case "K"
                GetEngDiv = 1.0E+3
            Case "k"
                GetEngDiv = 1.0E+3
            Case "m"
                GetEngDiv = 1.0E-3
            Case "u"
                GetEngDiv = 1.0E-6
            Case "n"
                GetEngDiv = 1.0E-9
            Case "p"
                GetEngDiv = 1.0E-12
            Case "f"
                GetEngDiv = 1.0E-15
            Case "a"
                GetEngDiv = 1.0E-18
            Case "z"
                GetEngDiv = 1.0E-21
            Case "y"
                GetEngDiv = 1.0E-24
            Case Else
                GetEngDiv = 1
        End Select

    End Function

    Public Class LogFileClass
        Private _fileName As String

        Public Enable As Boolean = False

        Public Sub New()
            ' The log path is the executable's folder plus its name with the extension removed and
            ' ".log" added, so tool.exe logs to tool.log in the same folder.
            Dim fileInfo = My.Computer.FileSystem.GetFileInfo(Application.ExecutablePath)
            _fileName = My.Computer.FileSystem.CombinePath(
                fileInfo.DirectoryName,
                Left(fileInfo.Name, fileInfo.Name.Length - fileInfo.Extension.Length) & ".log")
            ' Clearing here means each new instance starts without the previous run's log.
            Clear()
        End Sub

        Public ReadOnly Property FileName()
            Get
                Return _fileName
            End Get
        End Property

        Public Sub Add(ByVal logString As String)
            ' Enable defaults to False, so callers must switch it on before anything reaches the
            ' file.
            If (Enable = True) Then
                IO.File.AppendAllText(_fileName, Format(Now(), "MM/dd/yyyy hh:mm:ss tt") & ": " & logString)
            End If
        End Sub

        Public Sub Clear()
            If (IO.File.Exists(_fileName)) Then
                IO.File.Delete(_fileName)
            End If
        End Sub

    End Class

    Public Function FormatEng(ByVal Value As Single, ByVal NumOfDigitsAfterDecimal As Integer) As String
        Dim i As Integer
        Dim output As String

        ' Builds the Format mask: 0 digits gives "0", and 3 gives "0.000".
        If (NumOfDigitsAfterDecimal = 0) Then
            output = "0"
        Else
            output = "0."
            For i = 1 To NumOfDigitsAfterDecimal
                output = output & "0"
            Next
        End If

        ' The first range whose lower bound the magnitude reaches picks the prefix, and Abs lets
        ' negative values use the same ranges. For example, 4700 with 2 digits becomes 4700/1e3 =
        ' 4.7, shown as "4.70 k". Magnitudes of at least 1e12, or non-zero ones below 1e-15, fall
        ' back to scientific notation.
        If (Math.Abs(Value) >= 1.0E+12) Then
            FormatEng = Format(Value, output & "E-00") & " "
        ElseIf (Math.Abs(Value) >= 1.0E+9) Then
            FormatEng = Format(Value / 1.0E+9, output) & " G"
        ElseIf (Math.Abs(Value) >= 1.0E+6) Then
            FormatEng = Format(Value / 1.0E+6, output) & " M"
        ElseIf (Math.Abs(Value) >= 1.0E+3) Then
            FormatEng = Format(Value / 1.0E+3, output) & " k"
        ElseIf (Math.Abs(Value) >= 1) Then
            FormatEng = Format(Value / 1, output) & " "
        ElseIf (Math.Abs(Value) >= 1.0E-3) Then
            FormatEng = Format(Value * 1.0E+3, output) & " m"
        ElseIf (Math.Abs(Value) >= 1.0E-6) Then
            FormatEng = Format(Value * 1.0E+6, output) & " u"
        ElseIf (Math.Abs(Value) >= 1.0E-9) Then
            FormatEng = Format(Value * 1.0E+9, output) & " n"
        ElseIf (Math.Abs(Value) >= 1.0E-12) Then
            FormatEng = Format(Value * 1.0E+12, output) & " p"
        ElseIf (Math.Abs(Value) >= 1.0E-15) Then
            FormatEng = Format(Value * 1.0E+15, output) & " f"
        ElseIf (Value = 0) Then
            FormatEng = Format(Value, output)
        Else
            FormatEng = Format(Value, output & "E-00") & " "
        End If

    End Function

    Public Function HexToDec(ByVal HexString As String) As Long

        ' Prefixing "&H" makes CLng parse the text as hexadecimal, and text it cannot parse makes
        ' CLng throw.
        HexToDec = CLng("&H" & HexString)

    End Function

    Public Function DecToHex(ByVal DecValue As Object, Optional ByVal CharacterCount As Integer = 0) As String

        Dim Value As String

        DecValue = CLng(DecValue)
        Value = Hex(DecValue)
        ' Padding happens only when the requested width exceeds the current length and is at most
        ' 8, so 10 with width 4 gives "000A" while width 9 leaves "A".
        If (CharacterCount > 0) And (CharacterCount > Value.Length) And (CharacterCount <= 8) Then
            Do While (Value.Length < CharacterCount)
                Value = "0" & Value
            Loop
        End If

        DecToHex = Value

    End Function

    Public Function DecToBin(ByVal DecValue As Object, Optional ByVal BitCount As Integer = 0) As String

        Dim Bin_Value As String
        Dim remaining As Object

        Bin_Value = ""
        ' The sign is dropped by Abs. Bits are tested from 2^95 down to 2^0: a 1 is emitted and
        ' the weight subtracted whenever the remainder reaches it. Zeros are added only after the
        ' first 1, so 5 gives "101", and 0 gives an empty string unless padded. Fractional
        ' remainders never emit a bit.
        DecValue = CDec(DecValue)
        remaining = Math.Abs(DecValue)

        For i = 95 To 0 Step -1

            If (remaining / (2.0 ^ i) >= 1) Then
                Bin_Value = Bin_Value & "1"
                remaining = remaining - (2.0 ^ i)
            Else
                If (Trim(Bin_Value) <> "") Then Bin_Value = Bin_Value & "0"
            End If

        Next i

        If (BitCount > 0) Then
            ' Left-pads to BitCount without truncating, so "101" with 8 runs i from 3 to 7 and
            ' gives "00000101".
            For i = Bin_Value.Length To (BitCount - 1)
                Bin_Value = "0" & Bin_Value
            Next
        End If

        DecToBin = Bin_Value

    End Function

    Public Function HexToBin(ByVal HexString As String, Optional ByVal BitCount As Integer = 0) As String

        Dim Value As String
        If (BitCount > 0) Then
            Value = DecToBin(HexToDec(HexString), BitCount)
        Else
            Value = DecToBin(HexToDec(HexString))
        End If

        HexToBin = Value

    End Function

    Public Function BinToDec(ByVal BinString As String) As Long
        Dim i As Integer
        Dim value As Long = 0

        ' Text longer than 16 characters returns -1. Otherwise the leftmost character carries
        ' weight 2^i and is then removed, so "110" adds 4, then 2, giving 6. Only characters whose
        ' Val is 1 add their weight.
        If (BinString.Length > 16) Then
            BinToDec = -1
        Else
            For i = BinString.Length - 1 To 0 Step -1
                If (Val(Left(BinString, 1)) = 1) Then value = value + 2 ^ i
                BinString = Right(BinString, BinString.Length - 1)
            Next
            BinToDec = value
        End If
    End Function

    Public Function BinToHex(ByVal BinString As String) As String
        BinToHex = Hex(Val(BinToDec(BinString)))
    End Function


    Public Function ValidHex(ByVal HexString As String) As Boolean
        Dim i As Integer
        Dim valid As Boolean = True

        ' "00" and text whose Val is non-zero skip the character checks and return True. Otherwise
        ' blank text is invalid, and every character that is neither a digit nor "0" must be
        ' uppercase A to F (ASCII 65 to 70), so lowercase hex is rejected.
        If ((Trim(HexString) <> "00") And (Val(Trim(HexString)) = 0)) Then
            If (Trim(HexString) <> "") Then
                For i = 1 To HexString.Length
                    If (Val(Mid(HexString, i, 1)) = 0.0) And (Mid(HexString, i, 1) <> "0") Then
                        If ((Asc(Mid(HexString, i, 1)) < 65) Or (Asc(Mid(HexString, i, 1)) > 70)) Then
                            valid = False
                        End If
                    End If
                Next
            Else
                valid = False
            End If
        End If

        ValidHex = valid
    End Function

    Public Function ValidByteValue(ByVal ByteValue As Long) As Boolean
        ' Accepts 0 through 255 inclusive.
        If ((ByteValue >= 0) And (ByteValue < 256)) Then
            ValidByteValue = True
        Else
            ValidByteValue = False
        End If
    End Function

    Public Function ValidWordValue(ByVal WordValue As Long) As Boolean
        ' 256 squared is 65536, so 0 through 65535 are accepted.
        If ((WordValue >= 0) And (WordValue < (256 ^ 2))) Then
            ValidWordValue = True
        Else
            ValidWordValue = False
        End If
    End Function

    Public Function ValidBin(ByVal BinString As String) As Boolean
        Dim i As Integer
        Dim valid As Boolean = True

        ' Empty text returns True because the loop never runs, and the scan stops at the first
        ' character that is not 0 or 1.
        For i = 1 To BinString.Length
            If ((Mid(BinString, i, 1) <> "0") And (Mid(BinString, i, 1) <> "1")) Then
                valid = False
                Exit For
            End If
        Next

        ValidBin = valid
    End Function

    Public Sub DelayMs(ByVal milliseconds As Integer)
        ' Blocks the calling thread for the whole interval.
        System.Threading.Thread.Sleep(milliseconds)
    End Sub

    ''' <summary>
    ''' The ByRef Object lets these helpers update the caller's variable: the Pre forms return the
    ''' new value and the Post forms the old one. With x = 5, PostInc returns 5 and leaves x at 6.
    ''' The default step is the Double 1.0, so late-bound arithmetic can turn an Integer variable
    ''' into a Double.
    ''' </summary>
    Public Function PreInc(ByRef value As Object, Optional ByVal incValue As Object = 1.0) As Object
        value = value + incValue
        PreInc = value
    End Function

    Public Function PostInc(ByRef value As Object, Optional ByVal incValue As Object = 1.0) As Object
        PostInc = value
        value = value + incValue
    End Function

    Public Function PreDec(ByRef value As Object, Optional ByVal decValue As Object = 1.0) As Object
        value = value - decValue
        PreDec = value
    End Function

    Public Function PostDec(ByRef value As Object, Optional ByVal decValue As Object = 1.0) As Object
        PostDec = value
        value = value - decValue
    End Function
End Class
