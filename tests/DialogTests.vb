''' <summary>
''' Exercises the calibration and live-value dialogs that open from the main window while a unit is
''' connected. xUnit builds a new instance for each test, so the field initializers plug in a fresh
''' unit and start the program, and the constructor connects once. Dispose then closes the program
''' before unplugging the unit. Tests that pull the unit partway through a dialog store a new one in
''' gUnit, so that later steps and Dispose have a unit to use and release.
''' </summary>
Public Class DialogTests
    Implements IDisposable

    ''' <summary>
    ''' This field is not ReadOnly because tests that unplug the unit replace it with a new one.
    ''' </summary>
    Private gUnit As PluggedPort = PluggedPort.Unit()
    Private ReadOnly gProgram As New RunningProgram()
    ''' <summary>
    ''' The window is taken from gProgram, so this field must stay below gProgram; field
    ''' initializers run in declaration order.
    ''' </summary>
    Private ReadOnly gWindow As Form1 = gProgram.Window

    Public Sub New()
        gProgram.Connect()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Teardown runs in the reverse order of setup: the program is disposed first, then the
        ' unit.
        gProgram.Dispose()
        gUnit.Dispose()
    End Sub

    ''' <summary>
    ''' Reads a label's text through Run, so it can be used inside WaitFor conditions.
    ''' </summary>
    Private Function Read(label As Label) As String
        Return gProgram.Run(Function() label.Text)
    End Function

    <Fact>
    Public Sub PressureCalibrationTakesTheNeutralAndTheLargerPush()
        Dim calibrating = gProgram.Begin(Sub() gWindow.btnPressureSettingSupport.PerformClick())
        Dim dialog = gProgram.Dialog(Of InitPressure)()
        ' Waits for the first nonzero live reading and then for a different one, which shows that
        ' the dialog keeps reading the unit.
        Dim firstReading = RunningProgram.WaitFor(Function() If(Read(dialog.lblPressureNowAD) <> "0", Read(dialog.lblPressureNowAD), Nothing))
        RunningProgram.WaitFor(Function() Read(dialog.lblPressureNowAD) <> firstReading)

        Dim measuring = gProgram.Begin(Sub() dialog.btnSetNutoral.PerformClick())
        ' The wait form is visible while the neutral is measured, so the unplug below happens
        ' during that measurement.
        RunningProgram.WaitFor(Function() Application.OpenForms.OfType(Of MessageWait)().Any(Function(f) f.Visible))
        'the unit goes away while the neutral is measured: after Retry the lost reading is taken again
        gUnit.Dispose()
        Assert.StartsWith("停止しました。USBケーブルをPCから抜き差しし", gProgram.WaitForMessage())
        ' A fresh unit is plugged in before Retry is answered, so the retried measurement has a
        ' device to read.
        gUnit = PluggedPort.Unit()
        gProgram.Answer(DialogResult.Retry)
        gProgram.Finish(measuring)
        ' No wait form may remain open once the measurement has finished.
        Assert.Empty(gProgram.Run(Function() Application.OpenForms.OfType(Of MessageWait)().ToList()))
        Dim neutral = CInt(Read(dialog.lblPressureNutoralAD))
        Assert.InRange(neutral, 8100000, 8500000)
        ' The width is taken only after the min or max reading has moved away from 0.
        RunningProgram.WaitFor(Function() Read(dialog.lblPressureWidthMinAD) <> "0" OrElse Read(dialog.lblPressureWidthMaxAD) <> "0")
        Dim width = gProgram.Run(Function()
                                     ' The width is the larger of the two readings. For example,
                                     ' with min 120000 and max 300000 the width label must read
                                     ' 300000.
                                     Dim larger = Math.Max(CInt(dialog.lblPressureWidthMinAD.Text), CInt(dialog.lblPressureWidthMaxAD.Text))
                                     dialog.btnSetPressureWidth.PerformClick()
                                     Assert.Equal(larger.ToString(), dialog.lblPressureWidthAD.Text)
                                     Return larger
                                 End Function)
        gProgram.Run(Sub() dialog.btnOK.PerformClick())
        gProgram.Finish(calibrating)

        gProgram.Run(Sub()
                         Assert.Equal(neutral, gWindow.numPressureNutoralAD.Value)
                         Assert.Equal(width, gWindow.numPressureWidthAD.Value)
                         ' OK copies both values to the main window, and the port is closed again
                         ' once the dialog has gone.
                         Assert.False(gWindow.SerialPort1.IsConnected)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AWidthWithNoPushSinceTheNeutralIsRefusedAndCancelChangesNothing()
        ' The snapshot is taken before the dialog opens, so the check after Cancel can show that
        ' every field is unchanged.
        Dim before = gProgram.Run(Function() Snapshot(gWindow))
        Dim calibrating = gProgram.Begin(Sub() gWindow.btnPressureSettingSupport.PerformClick())
        Dim dialog = gProgram.Dialog(Of InitPressure)()
        ' Pressing width immediately after neutral leaves no push in between, and the dialog
        ' refuses that.
        Dim setting = gProgram.Begin(Sub()
                                         dialog.btnSetNutoral.PerformClick()
                                         dialog.btnSetPressureWidth.PerformClick()
                                     End Sub)
        Assert.StartsWith("センサー認識幅設定異常", gProgram.Answer())
        gProgram.Finish(setting)
        ' After the refusal OK stays disabled, so Cancel is the only way out.
        Assert.False(gProgram.Run(Function() dialog.btnOK.Enabled))
        gProgram.Run(Sub() dialog.btnCancel.PerformClick())
        gProgram.Finish(calibrating)
        Assert.Equal(before, gProgram.Run(Function() Snapshot(gWindow)))
    End Sub

    <Fact>
    Public Sub ThrottleCalibrationTakesTheSmallestAndLargestSeen()
        Dim calibrating = gProgram.Begin(Sub() gWindow.btnThrottleSettingSupport.PerformClick())
        Dim dialog = gProgram.Dialog(Of InitThrottle)()
        ' Waiting until OK is enabled gives the dialog time to collect readings before the labels
        ' are read.
        RunningProgram.WaitFor(Function() gProgram.Run(Function() dialog.btnOK.Enabled))
        Dim seen = gProgram.Run(Function()
                                    ' The labels are read and OK is clicked in one Run, so the
                                    ' compared values are the ones OK acted on.
                                    Dim minMax = {CInt(dialog.lblThrottleMinMV.Text), CInt(dialog.lblThrottleMaxMV.Text)}
                                    dialog.btnOK.PerformClick()
                                    Return minMax
                                End Function)
        gProgram.Finish(calibrating)
        Assert.True(seen(0) < seen(1))
        gProgram.Run(Sub()
                         Assert.Equal(seen(0), gWindow.numThrottleMinMV.Value)
                         Assert.Equal(seen(1), gWindow.numThrottleMaxMV.Value)
                     End Sub)
    End Sub

    <Fact>
    Public Sub LiveValuesMoveBetweenTheirMinimumAndMaximumUntilCleared()
        Dim checking = gProgram.Begin(Sub() gWindow.内部値確認ToolStripMenuItem.PerformClick())
        Dim dialog = gProgram.Dialog(Of CheckRunning)()
        RunningProgram.WaitFor(Function() Read(dialog.lblThrottleNow) <> "NA")
        ' With the form's current settings the external-voltage group stays disabled.
        Assert.False(gProgram.Run(Function() dialog.gbExVolt.Enabled))
        gProgram.Run(Sub() dialog.btnOK.PerformClick())
        gProgram.Finish(checking)

        ' Port 1, order 1 and extension set 1 on the minus side bring in the external input, so
        ' the next dialog enables its voltage group.
        gProgram.Run(Sub()
                         gWindow.cmbOutputPortMinus.SelectedIndex = 1
                         gWindow.cmbOnOutputOrderMinus.SelectedIndex = 1
                         gWindow.cmbExSetMinus.SelectedIndex = 1
                     End Sub)
        checking = gProgram.Begin(Sub() gWindow.内部値確認ToolStripMenuItem.PerformClick())
        dialog = gProgram.Dialog(Of CheckRunning)()
        RunningProgram.WaitFor(Function() Read(dialog.lblExVoltNow) <> "NA")
        ' Waiting until min and max differ makes the range checks below test a real spread.
        RunningProgram.WaitFor(Function() Read(dialog.lblThrottleMin) <> Read(dialog.lblThrottleMax))
        gProgram.Run(Sub()
                         Assert.True(dialog.gbExVolt.Enabled)
                         Assert.InRange(CInt(dialog.lblThrottleNow.Text), CInt(dialog.lblThrottleMin.Text), CInt(dialog.lblThrottleMax.Text))
                         Assert.InRange(CInt(dialog.lblPressureNow.Text), CInt(dialog.lblPressureMin.Text), CInt(dialog.lblPressureMax.Text))
                         Assert.InRange(CInt(dialog.lblExVoltNow.Text), CInt(dialog.lblExVoltMin.Text), CInt(dialog.lblExVoltMax.Text))
                         ' Clear resets the minimum and maximum to the current reading.
                         dialog.btnClear.PerformClick()
                         Assert.Equal(dialog.lblThrottleNow.Text, dialog.lblThrottleMin.Text)
                         Assert.Equal(dialog.lblThrottleNow.Text, dialog.lblThrottleMax.Text)
                         Assert.Equal(dialog.lblExVoltNow.Text, dialog.lblExVoltMax.Text)
                     End Sub)
        ' The values must spread again before the key test, otherwise a reset could not be told
        ' apart from no change.
        RunningProgram.WaitFor(Function() Read(dialog.lblThrottleMin) <> Read(dialog.lblThrottleMax))
        gProgram.Run(Sub()
                         ' Control.OnKeyDown is protected, so reflection raises KeyDown for Ctrl+X
                         ' without keyboard focus. That key must reset the range as Clear does.
                         GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dialog, {New KeyEventArgs(Keys.Control Or Keys.X)})
                         Assert.Equal(dialog.lblThrottleNow.Text, dialog.lblThrottleMin.Text)
                         Assert.Equal(dialog.lblThrottleNow.Text, dialog.lblThrottleMax.Text)
                     End Sub)
        gProgram.Run(Sub() dialog.btnOK.PerformClick())
        gProgram.Finish(checking)
        ' Closing the dialog also closes the port.
        Assert.False(gProgram.Run(Function() gWindow.SerialPort1.IsConnected))
    End Sub

    <Fact>
    Public Sub WhenTheUnitGoesAwayTheDialogAsksRetryReconnectsAndCancelCloses()
        Dim checking = gProgram.Begin(Sub() gWindow.内部値確認ToolStripMenuItem.PerformClick())
        Dim dialog = gProgram.Dialog(Of CheckRunning)()
        RunningProgram.WaitFor(Function() Read(dialog.lblThrottleNow) <> "NA")

        ' Pulling the unit while values stream raises the stop message. After a new unit is
        ' plugged in, Retry must bring the readings back, which shows as a change from the last
        ' reading.
        gUnit.Dispose()
        Assert.StartsWith("停止しました。USBケーブルをPCから抜き差しし", gProgram.WaitForMessage())
        gUnit = PluggedPort.Unit()
        gProgram.Answer(DialogResult.Retry)
        Dim lastReading = Read(dialog.lblThrottleNow)
        RunningProgram.WaitFor(Function() Read(dialog.lblThrottleNow) <> lastReading)

        ' With the unit pulled again, Cancel ends the dialog, leaves the port closed and the main
        ' window enabled.
        gUnit.Dispose()
        gProgram.Answer(DialogResult.Cancel)
        gProgram.Finish(checking)
        gProgram.Run(Sub()
                         Assert.False(gWindow.SerialPort1.IsConnected)
                         Assert.True(gWindow.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Public Sub WhenTheUnitGoesAwayACalibrationDialogAsksAndCancelClosesIt()
        ' Both calibration dialogs go through the same steps. Each button is taken from gWindow
        ' when this array is built, before the loop starts.
        For Each calibration In {New With {.Button = gWindow.btnPressureSettingSupport, .Dialog = GetType(InitPressure)},
                                 New With {.Button = gWindow.btnThrottleSettingSupport, .Dialog = GetType(InitThrottle)}}
            Dim calibrating = gProgram.Begin(Sub() calibration.Button.PerformClick())
            Dim dialog = gProgram.Dialog(calibration.Dialog)
            ' The pause gives the dialog time to start talking to the unit before the unit is
            ' removed.
            Thread.Sleep(300)
            gUnit.Dispose()
            ' Here the stop message is answered with Cancel at once, which must close the dialog
            ' and re-enable the main window.
            Assert.StartsWith("停止しました。USBケーブルをPCから抜き差しし", gProgram.Answer(DialogResult.Cancel))
            gProgram.Finish(calibrating)
            Assert.True(gProgram.Run(Function() gWindow.Enabled AndAlso Not dialog.Visible))
            ' A new unit is plugged in for the next pass and for Dispose.
            gUnit = PluggedPort.Unit()
        Next
    End Sub

End Class
