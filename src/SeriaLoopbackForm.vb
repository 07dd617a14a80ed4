''' <summary>
''' Runs a serial loopback test from a WinForms window: it sends bursts of random bytes out of the
''' port `SP` and expects them to come back unchanged. It scores each of seven rows by the errors in
''' each burst. Load fills the row arrays and the speed and port lists. The Start button calls
''' RunTest, which loops on the UI thread and pumps DoEvents so that a second click can set
''' stopTest. Rows are reset by ClearDisplay, and SetQuality draws each row's bar. The shared
''' counters and the ring of error counts per row are fields that only RunTest and ClearDisplay
''' change.
''' </summary>
Public Class SeriaLoopbackForm

    Dim myLib As New MyLibClass

    ''' <summary>
    ''' Pixel width of a bar at 100 percent quality.
    ''' </summary>
    Const sigQualWidth As Integer = 215

    Dim baudRate(6) As Integer
    Dim lblErrors(6) As Label
    Dim lblBaud(6) As Label
    Dim sigQual(6) As Panel
    Dim totalByteCount As Long
    Dim totalErrorCount(6) As Long
    ''' <summary>
    ''' Sets both the number of bytes in each burst and the number of passes held in each row's
    ''' error window.
    ''' </summary>
    Const avgCount As Integer = 10
    Dim avgIndex As Integer
    ''' <summary>
    ''' Ring buffer of burst error counts per row, indexed by the avgIndex field.
    ''' </summary>
    Dim errorCount(6, avgCount - 1) As Long
    Dim stopTest As Boolean

    Private Sub SeriaLoopbackForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        baudRate(0) = 2400
        baudRate(1) = 4800
        baudRate(2) = 9600
        baudRate(3) = 19200
        baudRate(4) = 38400
        baudRate(5) = 57600
        baudRate(6) = 115200

        lblBaud(0) = lblBaud0
        lblBaud(1) = lblBaud1
        lblBaud(2) = lblBaud2
        lblBaud(3) = lblBaud3
        lblBaud(4) = lblBaud4
        lblBaud(5) = lblBaud5
        lblBaud(6) = lblBaud6

        lblErrors(0) = lblErrors0
        lblErrors(1) = lblErrors1
        lblErrors(2) = lblErrors2
        lblErrors(3) = lblErrors3
        lblErrors(4) = lblErrors4
        lblErrors(5) = lblErrors5
        lblErrors(6) = lblErrors6

        sigQual(0) = sigQual0
        sigQual(1) = sigQual1
        sigQual(2) = sigQual2
        sigQual(3) = sigQual3
        sigQual(4) = sigQual4
        sigQual(5) = sigQual5
        sigQual(6) = sigQual6

        ' Add options to baud drop down list
        cboBaud.Items.Clear()
        For Each baudIter In New Integer() {2400, 3600, 4000, 4800, 7200, 9600, 14400, 16000, 19200, 28800, _
                                            33600, 38400, 51200, 56000, 57600, 64000, 76800, 115200, 128000, _
                                            153600, 230400, 250000, 256000, 460800, 500000, 576000, 921600}
            cboBaud.Items.Add(baudIter)
        Next

        ' set starting baud value
        cboBaud.SelectedIndex = cboBaud.Items.IndexOf(115200)

        ' initialize user interface
        ClearDisplay()

        ' find available ports
        FindPorts()

    End Sub

    Private Sub ClearDisplay()

        totalByteCount = 0
        avgIndex = 0
        For index As Integer = 0 To UBound(baudRate)
            ' This loop variable is a local that shadows the field, so the field stays at the 0
            ' set above.
            For avgIndex As Integer = 0 To avgCount - 1
                errorCount(index, avgIndex) = 0
            Next
            totalErrorCount(index) = 0
            lblBaud(index).Text = baudRate(index)
            sigQual(index).Width = 0
            lblErrors(index).Text = "0 / 0"
        Next

    End Sub

    Public Sub FindPorts()

        ' find available ports
        Dim portName As String
        Dim availablePorts() As String = System.IO.Ports.SerialPort.GetPortNames

        ' Clear out any old names:
        cboPort.Items.Clear()

        ' then load the list of available ports:
        For Each portName In availablePorts
            cboPort.Items.Add(portName)
        Next portName

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        End

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' The button caption chooses the action. The Stop branch only runs re-entrantly while
        ' RunTest is pumping DoEvents, and it signals the loop through stopTest.
        If Mid(btnStart.Text, 1, 5) = "Start" Then
            cboPort.Enabled = False
            ClearDisplay()
            stopTest = False
            btnStart.Text = "Stop Test"
            cboBaud.Enabled = False
            ' Blocks here until the loop ends, so the speed list stays disabled for the whole run.
            RunTest()
            cboBaud.Enabled = True
        Else
            cboPort.Enabled = True
            btnStart.Text = "Start Test"
            stopTest = True
        End If

        Application.DoEvents()

    End Sub

    Private Sub RunTest()

        Dim mySendBytes(avgCount - 1) As Byte
        Dim myReceiveBytes(999) As Byte
        Dim burstErrors As Integer
        Dim i As Integer
        Dim startOADate As Double
        Dim startTime As Date
        Dim qualityFlag As Boolean

        qualityFlag = False

        ' Any runtime error jumps to the message below and then falls through to the shared
        ' cleanup.
        On Error GoTo ErrorHandeler

        Cursor = Cursors.AppStarting

        Randomize(Now.ToOADate)

        ClearDisplay()

        ' Closed first because SerialPort rejects a PortName change while it is open.
        SP.Close()

        If cboPort.Text = "" Then
            MsgBox("Serial port name cannot be blank!", MsgBoxStyle.OkOnly, "Serial Port Error")
            GoTo ExitSubHandeler
        End If

        SP.PortName = cboPort.Text
        SP.Open()

        If Not SP.IsOpen Then
            MsgBox("Unable to open serial port """ & cboPort.Text & """!", MsgBoxStyle.OkOnly, "Serial Port Error")
            GoTo ExitSubHandeler
        End If

        Do While SP.IsOpen And Not stopTest And totalByteCount < Int64.MaxValue - 100

            For index As Integer = 0 To UBound(baudRate)

                ' Counts once per pass, so this is the number of bytes sent to each row, not the
                ' total. After 3 passes it is 30.
                If index = 0 Then totalByteCount += avgCount

                If SP.IsOpen Then

                    ' build list of bytes to send
                    If stopTest Then Exit For

                    For i = 0 To avgCount - 1
                        ' Rnd gives a value in [0,1), so the product rounds to a byte from 0 to
                        ' 255.
                        mySendBytes(i) = 255 * Rnd()
                    Next

                    ' send data and wait for it to be received
                    If stopTest Then Exit For
                    ' Stale input is discarded so that received bytes line up with this burst.
                    If SP.IsOpen Then If SP.BytesToRead > 0 Then SP.ReadExisting()
                    If SP.IsOpen Then SP.Write(mySendBytes, 0, avgCount)
                    startTime = Now
                    startOADate = startTime.ToOADate
                    If stopTest Then Exit For

                    If SP.IsOpen Then

                        ' OA dates count in days, so 0.1/86400 is a 0.1 second timeout.
                        Do While SP.BytesToRead < avgCount And Now.ToOADate - startOADate < (0.1 / 24 / 60 / 60)
                            Application.DoEvents()
                        Loop

                        If SP.IsOpen Then
                            ' read results
                            If SP.BytesToRead > 0 Then
                                ' A short read leaves the rest of the buffer holding bytes from an
                                ' earlier burst, which are then compared as received.
                                SP.Read(myReceiveBytes, 0, avgCount)
                            End If
                        End If

                    End If

                    If stopTest Then Exit For

                    ' count bytes
                    burstErrors = 0
                    For i = 0 To avgCount - 1
                        ' Each of the 10 positions is compared, so a burst scores from 0 to 10
                        ' errors.
                        If myReceiveBytes(i) <> mySendBytes(i) Then burstErrors += 1
                    Next


                    ' count errors
                    errorCount(index, avgIndex) = burstErrors
                    ' totalErrorCount keeps the full sum, while errorCount keeps only the last
                    ' avgCount bursts.
                    totalErrorCount(index) += burstErrors
                    burstErrors = 0
                    For i = 0 To avgCount - 1
                        burstErrors += errorCount(index, i)
                    Next
                    burstErrors = burstErrors / avgCount
                    ' qualityFlag is false until the window has filled once, so bars stay empty
                    ' for the first 10 passes.
                    If qualityFlag Then SetQuality(index, 100 * (1 - burstErrors / avgCount))

                    If stopTest Then Exit For

                Else
                    ' If the port has closed, it is reopened and this row's burst is skipped.
                    SP.Open()
                End If

                ' update errorcount
                If qualityFlag Then

                    If totalErrorCount(index) > 9999 Then
                        ' Totals above 9999 go through myLib.FormatEng with spaces removed, so the
                        ' label reads "errors / bytes".
                        lblErrors(index).Text = myLib.FormatEng(totalErrorCount(index), 2).Replace(" ", "")
                    Else
                        lblErrors(index).Text = totalErrorCount(index)
                    End If
                    If totalByteCount > 9999 Then
                        lblErrors(index).Text &= " / " & myLib.FormatEng(totalByteCount, 2).Replace(" ", "")
                    Else
                        lblErrors(index).Text &= " / " & totalByteCount
                    End If

                End If

                If stopTest Then Exit For

                ' The ring slot moves on only after the last row, so every row writes the same
                ' slot in a pass.
                If index = UBound(baudRate) Then
                    avgIndex += 1
                    If avgIndex >= avgCount Then
                        avgIndex = 0
                        qualityFlag = True
                    End If
                    ' Ends the run before totalByteCount can get near overflow.
                    If totalByteCount > (Int64.MaxValue - 1000) Then stopTest = True
                End If

                If totalByteCount > Int64.MaxValue - 100 Then stopTest = True

            Next index

            Application.DoEvents()

        Loop

        GoTo ExitSubHandeler

ErrorHandeler:

        MsgBox("An error occured during the loopback test:" & vbNewLine & vbNewLine & _
               "Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.OkOnly, "Loopback Test Error")

ExitSubHandeler:

        ' From here on, errors are ignored so that cleanup and the UI reset always finish.
        On Error Resume Next

        Cursor = Cursors.Default

        If SP.IsOpen Then SP.Close()

        cboPort.Enabled = True
        btnStart.Text = "Start Test"
        stopTest = False

    End Sub

    Private Sub SetQuality(ByVal speedIndex As Integer, ByVal qualityPercent As Single)

        ' Clamped to 2 to 100 percent so a bar never vanishes. For example, 95 percent gives 215 ×
        ' 0.95 = 204.25, which rounds to 204 px and shows yellow.
        If qualityPercent > 100 Then qualityPercent = 100
        If qualityPercent < 2 Then qualityPercent = 2
        sigQual(speedIndex).Width = sigQualWidth * (qualityPercent / 100)
        If qualityPercent >= 100.0 Then
            sigQual(speedIndex).BackColor = Color.Lime
        ElseIf qualityPercent >= 98 Then
            sigQual(speedIndex).BackColor = Color.YellowGreen
        ElseIf qualityPercent >= 95 Then
            sigQual(speedIndex).BackColor = Color.Yellow
        ElseIf qualityPercent >= 90 Then
            sigQual(speedIndex).BackColor = Color.Orange
        ElseIf qualityPercent >= 98 Then
            sigQual(speedIndex).BackColor = Color.OrangeRed
        Else
            sigQual(speedIndex).BackColor = Color.Red
        End If

    End Sub

    Private Sub cboPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPort.SelectedIndexChanged

        ' Start can only be pressed once a port name is chosen.
        If cboPort.Text <> "" Then
            btnStart.Enabled = True
        Else
            btnStart.Enabled = False
        End If

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        HelpForm.Show()

    End Sub

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click

        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")

    End Sub

    Private Sub cboBaud_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBaud.SelectedIndexChanged

        Dim tmpBaud As Integer

        If cboBaud.Text <> "" Then
            tmpBaud = 0
            ' If parsing fails, tmpBaud stays 0, and anything below 2400 becomes 2400.
            Integer.TryParse(cboBaud.Text, tmpBaud)
            ' Setting BaudRate while the port is open changes the speed of a running test.
            SP.BaudRate = IIf(tmpBaud < 2400, 2400, tmpBaud)
        Else
            SP.BaudRate = 115200
        End If

        For index As Integer = 0 To baudRate.Length - 1
            ' Every row gets this same rate, so all seven rows test one speed.
            baudRate(index) = SP.BaudRate
        Next

        Application.DoEvents()

    End Sub

    Private Sub cboBaud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaud.Leave
        ' Applies speed text typed into the box, which raises no selection change.
        cboBaud_SelectedIndexChanged(sender, e)
    End Sub
End Class
