''' <summary>
''' Checks how the settings form reacts to edits. It covers which controls each output choice
''' enables, which choices a firmware 13 unit rolls back, and how paired minimum and maximum fields
''' keep each other in range. It also covers the edit mark in the title and the question asked on
''' quitting with unwritten changes. Each test starts its own RunningProgram, plugs in a PluggedPort
''' where a unit is needed, and touches the form only inside Run or between Begin and Finish. Loops
''' over anonymous records of controls run the same steps for the minus and plus sides.
''' </summary>
Public Class EditingTests

    <Fact>
    Public Sub EachSideEnablesOnlyWhatItsChoicesUse()
        Using unit = PluggedPort.Unit(), program As New RunningProgram()
            Dim window As Form1 = program.Window
            program.Connect()
            program.Run(Sub()
                            For Each side In {
                                New With {.Port = window.cmbOutputPortMinus, .Order = window.cmbOnOutputOrderMinus, .ExSet = window.cmbExSetMinus, .Ex1 = window.gbEx1Minus, .Ex2 = window.gbEx2Minus,
                                          .Percent = window.numOnPercentMinus, .OnTime = window.numOnTimeMinus, .UseThrottle = window.cmbUseThrottleFlagMinus},
                                New With {.Port = window.cmbOutputPortPlus, .Order = window.cmbOnOutputOrderPlus, .ExSet = window.cmbExSetPlus, .Ex1 = window.gbEx1Plus, .Ex2 = window.gbEx2Plus,
                                          .Percent = window.numOnPercentPlus, .OnTime = window.numOnTimePlus, .UseThrottle = window.cmbUseThrottleFlagPlus}}
                                ' Port 0 disables both the percent field and the throttle choice.
                                side.Port.SelectedIndex = 0
                                Assert.False(side.Percent.Enabled)
                                Assert.False(side.UseThrottle.Enabled)

                                ' Port 3 with order 0 enables the percent field and the throttle
                                ' choice, but not the on-time field or the extension set.
                                side.Port.SelectedIndex = 3
                                side.Order.SelectedIndex = 0
                                Assert.True(side.Percent.Enabled)
                                Assert.True(side.UseThrottle.Enabled)
                                Assert.False(side.OnTime.Enabled)
                                Assert.False(side.ExSet.Enabled)

                                ' Order 1 enables the on-time field and the extension set, while
                                ' the first extension group stays off until an extension is
                                ' chosen.
                                side.Order.SelectedIndex = 1
                                Assert.True(side.OnTime.Enabled)
                                Assert.True(side.ExSet.Enabled)
                                Assert.False(side.Ex1.Enabled)

                                ' Extension set 1 enables only the first extension group, and
                                ' extension set 2 enables the second.
                                side.ExSet.SelectedIndex = 1
                                Assert.True(side.Ex1.Enabled)
                                Assert.False(side.Ex2.Enabled)
                                side.ExSet.SelectedIndex = 2
                                Assert.True(side.Ex2.Enabled)
                            Next
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Firmware13RollsBackSingleShotAndExtensionChoices()
        Using program As New RunningProgram()
            Dim window As Form1 = program.Window
            'no unit seen yet: allowed
            program.Run(Sub() window.cmbOnOutputOrderPlus.SelectedIndex = 2)
            ' The order is put back to 0 so the firmware 13 checks start from an accepted choice.
            program.Run(Sub() window.cmbOnOutputOrderPlus.SelectedIndex = 0)

            ' The unit is unplugged right after connecting, so the checks below rely on the
            ' firmware number remembered from that connection.
            Using unit = PluggedPort.Unit(13)
                program.Connect()
            End Using
            For Each choice In {
                New With {.List = window.cmbOnOutputOrderMinus, .Index = 2, .Message = "[行う (単発)] は Firmware 14 以降で設定できます"},
                New With {.List = window.cmbOnOutputOrderPlus, .Index = 2, .Message = "[行う (単発)] は Firmware 14 以降で設定できます"},
                New With {.List = window.cmbExSetMinus, .Index = 1, .Message = "外部入力拡張は Firmware 14 以降で設定できます"},
                New With {.List = window.cmbExSetPlus, .Index = 1, .Message = "外部入力拡張は Firmware 14 以降で設定できます"}}
                ' The order lists are set to 1 first, so choosing 2 is a change from a known
                ' accepted value.
                program.Run(Sub() If choice.List Is window.cmbOnOutputOrderMinus OrElse choice.List Is window.cmbOnOutputOrderPlus Then choice.List.SelectedIndex = 1)
                ' Each refused choice raises a message naming the firmware it needs, and
                ' afterwards the list must not hold the refused index.
                Dim choosing = program.Begin(Sub() choice.List.SelectedIndex = choice.Index)
                Assert.StartsWith(choice.Message, program.Answer())
                program.Finish(choosing)
                Assert.NotEqual(choice.Index, program.Run(Function() choice.List.SelectedIndex))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MinimumsStayBelowTheirMaximums()
        Using unit = PluggedPort.Unit(), program As New RunningProgram()
            Dim window As Form1 = program.Window
            program.Connect()
            program.Run(Sub()
                            ' A minimum of 3500 against a maximum of 3000 is clamped to 2999, one
                            ' below the maximum. A maximum of 1000 is then refused and stays 3000,
                            ' since it must stay above 2999.
                            window.numThrottleMaxMV.Value = 3000
                            window.numThrottleMinMV.Value = 3500
                            Assert.Equal(2999, window.numThrottleMinMV.Value)
                            window.numThrottleMaxMV.Value = 1000
                            Assert.Equal(2999, window.numThrottleMinMV.Value)
                            Assert.Equal(3000, window.numThrottleMaxMV.Value)

                            ' In each external-voltage pair the bounds follow the other field. A
                            ' maximum of 2000 caps the minimum at 1999, and a minimum of 1999
                            ' raises the maximum's floor to 2000.
                            For Each pair In {({window.numOnVoltMinEx1Minus, window.numOnVoltMaxEx1Minus}), ({window.numOnVoltMinEx2Minus, window.numOnVoltMaxEx2Minus})}
                                pair(0).Value = 1000
                                pair(1).Value = 2000
                                Assert.Equal(1999, pair(0).Maximum)
                                pair(0).Value = 1999
                                Assert.Equal(2000, pair(1).Minimum)
                            Next
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AnEditMarksTheTitleOnce()
        Using program As New RunningProgram()
            Dim window As Form1 = program.Window
            Using unit = PluggedPort.Unit()
                program.Connect()
            End Using
            Assert.Equal("Flatshifter Connector", program.Run(Function() window.Text))
            'a read that finds no unit still watches the edits after it
            Assert.StartsWith("通信ポートが見つかりません", program.Connect())
            ' Two edits in a row must add the update mark to the title only once.
            program.Run(Sub() window.numOnPercentMinus.Value = 20)
            program.Run(Sub() window.cmbLedBrightnessRed.SelectedIndex = 0)
            Assert.Equal("Flatshifter Connector [更新]", program.Run(Function() window.Text))
        End Using
    End Sub

    <Fact>
    Public Sub LeavingWithUnsavedChangesAsksFirst()
        Using unit = PluggedPort.Unit(), program As New RunningProgram()
            Dim window As Form1 = program.Window
            program.Connect()
            ' A single edit is enough to make quitting ask first.
            program.Run(Sub() window.numIgnoreTimePlus.Value = 700)

            Dim leaving = program.Begin(Sub() window.終了XToolStripMenuItem.PerformClick())
            ' Cancel keeps the program running with its window shown.
            Assert.Equal("変更が装置に書き込まれていません。このまま終了しますか?", program.Answer(DialogResult.Cancel))
            program.Finish(leaving)
            Assert.True(program.Run(Function() window.Visible))

            leaving = program.Begin(Sub() window.終了XToolStripMenuItem.PerformClick())
            ' OK ends the program, and the port is closed.
            program.Answer(DialogResult.OK)
            Assert.True(program.Ended())
            Assert.False(window.SerialPort1.IsConnected)
        End Using
        ' With no unit and no edits, quitting ends the program at once, with no question to
        ' answer.
        Using program As New RunningProgram()
            program.Begin(Sub() program.Window.終了XToolStripMenuItem.PerformClick())
            Assert.True(program.Ended())
        End Using
    End Sub

End Class
