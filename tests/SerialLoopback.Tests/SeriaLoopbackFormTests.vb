Imports System.Drawing
Imports System.IO.Ports
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Xunit

' The forms share one UI; the tests run one at a time. The serial ports are the stand-ins that
' stubs/loopback.sh makes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests drive the real main form through its controls and private members, on the serial ports
''' named below.
''' </summary>
Public Class SeriaLoopbackFormTests
    Implements IDisposable

    Const LoopbackPort As String = "/dev/ttyUSB-loopback"
    Const UnpluggedPort As String = "/dev/ttyUSB-unplugged"

    ' The main form's default instance, as the program's OnCreateMainForm takes it.
    Private ReadOnly form As SeriaLoopbackForm = SerialLoopback.My.MyProject.Forms.SeriaLoopbackForm

    Public Sub New()
        ' Showing the form runs its load code, and DoEvents clears pending messages so the lists
        ' are filled before any assert.
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing disposes the default instance, so the next test's field read gets a fresh form
        ' with reset state.
        form.Close()
    End Sub

    Private Function RateLabels() As Label()
        ' Each array holds the seven rows in order 0–6, so index n in one array matches the same
        ' row in the others.
        Return {form.lblBaud0, form.lblBaud1, form.lblBaud2, form.lblBaud3, form.lblBaud4, form.lblBaud5, form.lblBaud6}
    End Function

    Private Function ErrorLabels() As Label()
        Return {form.lblErrors0, form.lblErrors1, form.lblErrors2, form.lblErrors3, form.lblErrors4, form.lblErrors5, form.lblErrors6}
    End Function

    Private Function Bars() As Panel()
        Return {form.sigQual0, form.sigQual1, form.sigQual2, form.sigQual3, form.sigQual4, form.sigQual5, form.sigQual6}
    End Function

    ' Clicks Start Test on the port and, from a timer, Stop Test once the last row shows its
    ' counts: the rows show them from the eleventh pass on.
    Private Sub RunTestUntilCounted(ByVal port As String)
        form.cboPort.SelectedItem = port
        Dim started As Date = Now
        ' This is a WinForms timer, so it ticks on the UI thread only while the Start handler
        ' pumps messages. The handler's loop keeps running inside PerformClick until the second
        ' click from the tick stops it.
        Dim stopper As New Timer With {.Interval = 50}
        AddHandler stopper.Tick, Sub()
                                     ' The sixty-second cap still stops a run whose last row never
                                     ' leaves "0 / 0".
                                     If form.lblErrors6.Text <> "0 / 0" Or (Now - started).TotalSeconds > 60 Then
                                         stopper.Stop()
                                         form.btnStart.PerformClick()
                                     End If
                                 End Sub
        stopper.Start()
        form.btnStart.PerformClick()
        stopper.Dispose()
    End Sub

    ' Clicks Start Test and closes the message box that it shows; returns the box's title.
    Private Function StartAndCloseMessage() As String
        Dim title As String = Nothing
        Dim closer As New Timer With {.Interval = 50}
        ' The first open form other than the main one is taken as the message box. Closing it lets
        ' the blocked click handler return.
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If open IsNot form Then
                                            title = open.Text
                                            open.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        form.btnStart.PerformClick()
        closer.Dispose()
        Return title
    End Function

    ' Reads a row's "errors / bytes".
    Private Function CountsOf(ByVal counts As Label) As Long()
        ' The anchored pattern accepts only two non-negative integers joined by " / ". On a
        ' mismatch, the label text becomes the failure message.
        Dim match = Regex.Match(counts.Text, "^(\d+) / (\d+)$")
        Assert.True(match.Success, counts.Text)
        Return {CLng(match.Groups(1).Value), CLng(match.Groups(2).Value)}
    End Function

    Private Sub AssertBars(ByVal width As Integer, ByVal colour As Color)
        For Each bar In Bars()
            Assert.Equal(width, bar.Width)
            Assert.Equal(colour, bar.BackColor)
        Next
    End Sub

    Private Sub AssertIdle()
        Assert.Equal("Start Test", form.btnStart.Text)
        Assert.True(form.cboPort.Enabled)
        Assert.True(form.cboBaud.Enabled)
    End Sub

    <Fact>
    Public Sub LoadListsRatesAndPortsAndWaitsForAPort()
        ' The form lists 27 rates and selects 115200 by default, and every row shows that rate.
        ' Ports follow SerialPort.GetPortNames order, and Start stays disabled until a port is
        ' picked.
        Assert.Equal(27, form.cboBaud.Items.Count)
        Assert.Equal(115200, form.cboBaud.SelectedItem)
        For Each rateLabel In RateLabels()
            Assert.Equal("115200", rateLabel.Text)
        Next
        Assert.Equal(SerialPort.GetPortNames(), form.cboPort.Items.Cast(Of String)().ToArray())
        Assert.False(form.btnStart.Enabled)

        form.cboPort.SelectedItem = LoopbackPort

        Assert.True(form.btnStart.Enabled)
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpWindowAgainAfterItIsClosed()
        form.btnHelp.PerformClick()
        ' OpenForms is indexed by the form's Name.
        Dim help As HelpForm = Application.OpenForms("HelpForm")
        Assert.True(help.Visible)
        Assert.Contains("loopback plug", help.txtHelp.Text)
        help.Close()
        ' DoEvents lets the close finish, so the second click must bring up a visible window after
        ' the first one has gone.
        Application.DoEvents()

        form.btnHelp.PerformClick()

        Dim again As HelpForm = Application.OpenForms("HelpForm")
        Assert.True(again.Visible)
        again.Close()
    End Sub

    <Fact>
    Public Sub LoopbackRunsCleanUntilStopped()
        RunTestUntilCounted(LoopbackPort)

        For Each counts In ErrorLabels()
            Dim errorsAndBytes = CountsOf(counts)
            Assert.Equal(0, errorsAndBytes(0))
            Assert.True(errorsAndBytes(1) > 0, counts.Text)
        Next
        ' A clean loopback gives full-width lime bars on every row.
        AssertBars(215, Color.Lime)
        AssertIdle()
    End Sub

    <Fact>
    Public Sub UnpluggedCountsErrorsAndShowsRedBars()
        RunTestUntilCounted(UnpluggedPort)

        For Each counts In ErrorLabels()
            Dim errorsAndBytes = CountsOf(counts)
            ' An unplugged port fails over 90% of its bytes and leaves every bar at its minimum
            ' width, coloured red.
            Assert.True(errorsAndBytes(0) > 0.9 * errorsAndBytes(1), counts.Text)
        Next
        AssertBars(4, Color.Red)
        AssertIdle()
    End Sub

    <Fact>
    Public Sub NonStandardRateRunsAndShowsOnEveryRow()
        form.cboBaud.SelectedItem = 3600
        RunTestUntilCounted(LoopbackPort)

        For Each rateLabel In RateLabels()
            ' A rate chosen in the box reaches every row's label.
            Assert.Equal("3600", rateLabel.Text)
        Next
        Assert.StartsWith("0 / ", form.lblErrors6.Text)
        Assert.Equal(Color.Lime, form.sigQual6.BackColor)
    End Sub

    <Fact>
    Public Sub PortErrorsShowAMessageAndLeaveTheFormIdle()
        form.cboPort.SelectedItem = LoopbackPort
        ' An empty port name gives a "Serial Port Error" box, while a name with no device gives
        ' "Loopback Test Error". Both leave the form idle.
        form.cboPort.Text = ""
        Assert.Equal("Serial Port Error", StartAndCloseMessage())
        AssertIdle()

        form.cboPort.Text = "/dev/ttyUSB-missing"
        Assert.Equal("Loopback Test Error", StartAndCloseMessage())
        AssertIdle()
    End Sub

    ' Types into the rate box and leaves it, as a user moving on to the port box.
    Private Sub TypeRate(ByVal text As String)
        ' Moving focus in and then out of the rate box makes its leave-time handling run.
        form.ActiveControl = form.cboBaud
        form.cboBaud.Text = text
        form.ActiveControl = form.cboPort
    End Sub

    <Fact>
    Public Sub RateBoxSetsThePortRate()
        form.cboBaud.SelectedItem = 9600
        Assert.Equal(9600, form.SP.BaudRate)

        TypeRate("3000")
        Assert.Equal(3000, form.SP.BaudRate)
        TypeRate("1200")
        ' Typed text is traced as follows: 3000 is kept, 1200 ends as 2400, an empty box gives
        ' 115200, and non-numeric text gives 2400.
        Assert.Equal(2400, form.SP.BaudRate)
        TypeRate("")
        Assert.Equal(115200, form.SP.BaudRate)
        TypeRate("fast")
        Assert.Equal(2400, form.SP.BaudRate)
    End Sub

    <Fact>
    Public Sub SignalQualityClampsAndStepsItsColour()
        ' SetQuality is private, so it is called through reflection with row 3 and a percent.
        Dim setQuality = GetType(SeriaLoopbackForm).GetMethod("SetQuality", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim check = Sub(percent As Single, width As Integer, colour As Color)
                        setQuality.Invoke(form, New Object() {3, percent})
                        Assert.Equal(width, form.sigQual3.Width)
                        Assert.Equal(colour, form.sigQual3.BackColor)
                    End Sub
        ' The expected widths fit 4 + 2.11 × percent, rounded and capped at 215; for example, 98
        ' gives 210.78, which rounds to 211. Colours step down at 100, 98, 95 and 90.
        check(150, 215, Color.Lime)
        check(100, 215, Color.Lime)
        check(99.9, 215, Color.YellowGreen)
        check(98, 211, Color.YellowGreen)
        check(97.9, 210, Color.Yellow)
        check(95, 204, Color.Yellow)
        check(94.9, 204, Color.Orange)
        check(90, 194, Color.Orange)
        check(89.9, 193, Color.Red)
        check(0, 4, Color.Red)
    End Sub
End Class
