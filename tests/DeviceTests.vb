''' <summary>
''' Runs the whole program against a simulated unit on a serial device and checks what connecting,
''' writing and the version dialog show. Each test pairs a PluggedPort with a RunningProgram, and
''' the version test shows that the first argument of PluggedPort.Unit comes back as the firmware
''' number. RunningProgram.Connect returns the text of the message the user is shown. An action that
''' stops on a message goes through Begin, then Answer to read that message, then Finish with the
''' handle that Begin gave. Both objects are disposed by Using, so each test starts with no unit
''' attached.
''' </summary>
Public Class DeviceTests

    <Fact>
    Public Sub ConnectingToABlankUnitSaysSoAndOpensTheSettings()
        Using unit = PluggedPort.Unit(), program As New RunningProgram()
            Dim window As Form1 = program.Window
            ' A unit fresh from the factory is reported as such. The settings groups and the write
            ' item are then enabled so they can be filled in and written, and the title carries no
            ' edit mark yet.
            Assert.StartsWith("Flatshifterは出荷初期状態です", program.Connect())
            program.Run(Sub()
                            Assert.True(window.gbSwitchingMinus.Enabled)
                            Assert.True(window.gbAnalogOutput.Enabled)
                            Assert.True(window.書込WToolStripMenuItem.Enabled)
                            Assert.Equal("Flatshifter Connector", window.Text)
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub WrittenSettingsAreCommittedAndReadBack()
        'a noisy line: every other settings reply comes garbled, and is asked for again
        Using unit = PluggedPort.Unit(15, 4), program As New RunningProgram()
            Dim window As Form1 = program.Window
            program.Connect()
            ' This snapshot, taken after filling the form at 0.8, is the reference that the
            ' read-back must match later.
            Dim written = program.Run(Function()
                                          Fill(window, 0.8D)
                                          Return Snapshot(window)
                                      End Function)

            ' Writing goes through Begin because it stops on a message. A plain title after Finish
            ' shows that a successful write clears the edit mark.
            Dim writing = program.Begin(Sub() window.書込WToolStripMenuItem.PerformClick())
            Assert.Equal("設定を書き込みました", program.Answer())
            program.Finish(writing)
            Assert.Equal("Flatshifter Connector", program.Run(Function() window.Text))

            ' The form is filled again at 0.3, so the equality below holds only if reconnecting
            ' loads the written values from the unit over what is on screen.
            program.Run(Sub() Fill(window, 0.3D))
            Assert.Equal("設定値を読み込みました", program.Connect())
            Assert.Equal(written, program.Run(Function() Snapshot(window)))
        End Using
    End Sub

    <Fact>
    Public Sub Firmware13AndLowerRefuseSingleShotOutputAndExtensionsAndNothingIsWritten()
        Using program As New RunningProgram()
            Dim window As Form1 = program.Window
            ' The choices are made while a firmware 15 unit is connected. The minus side gets
            ' order 2, the single-shot output that the first refusal names, and the plus side gets
            ' order 1 with extension set 1.
            Using unit = PluggedPort.Unit(15)
                program.Connect()
                program.Run(Sub()
                                window.cmbOutputPortMinus.SelectedIndex = 1
                                window.cmbOnOutputOrderMinus.SelectedIndex = 2
                                window.cmbOutputPortPlus.SelectedIndex = 1
                                window.cmbOnOutputOrderPlus.SelectedIndex = 1
                                window.cmbExSetPlus.SelectedIndex = 1
                            End Sub)
            End Using
            Using unit = PluggedPort.Unit(13)
                ' With firmware 13 each write is refused on the first unsupported choice. First
                ' the minus side's single-shot order is refused; once that is set back to 1, the
                ' plus side's extension is refused.
                Dim writing = program.Begin(Sub() window.書込WToolStripMenuItem.PerformClick())
                Assert.StartsWith("出力時間指定 [行う (単発)] を使用するには", program.Answer())
                program.Finish(writing)
                program.Run(Sub() window.cmbOnOutputOrderMinus.SelectedIndex = 1)
                writing = program.Begin(Sub() window.書込WToolStripMenuItem.PerformClick())
                Assert.StartsWith("外部入力拡張 を使用するには", program.Answer())
                program.Finish(writing)

                ' The unit still reports its factory state, which shows that neither refused write
                ' reached it.
                Assert.StartsWith("Flatshifterは出荷初期状態です", program.Connect())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ConnectingWithoutAUnitSaysWhatIsMissingAndALaterPortIsTried()
        Using program As New RunningProgram()
            Dim window As Form1 = program.Window
            Assert.StartsWith("通信ポートが見つかりません", program.Connect())
            Using port = PluggedPort.Silent()
                ' A device that answers nothing gives the cannot-communicate message and leaves
                ' the settings groups disabled.
                Assert.StartsWith("通信できません", program.Connect())
                Assert.False(program.Run(Function() window.gbSwitchingMinus.Enabled))
                ' The silent device is still present when this unit is plugged in, so connecting
                ' succeeds only if a failing port does not end the search.
                Using unit = PluggedPort.Unit(portPath:="/dev/ttyACM1")
                    Assert.StartsWith("Flatshifterは出荷初期状態です", program.Connect())
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TheUnitsFaultBitsAreReported()
        Using unit = PluggedPort.Unit(15, 1), program As New RunningProgram()
            Dim window As Form1 = program.Window
            ' Connecting raises two messages in a row, so Answer is called twice before Finish:
            ' the pressure-sensor fault chosen by the second argument 1, then the factory state.
            Dim connecting = program.Begin(Sub() window.接続RToolStripMenuItem.PerformClick())
            Assert.StartsWith("圧力センサーの異常を検知しました", program.Answer())
            Assert.StartsWith("Flatshifterは出荷初期状態です", program.Answer())
            program.Finish(connecting)
        End Using
        Using unit = PluggedPort.Unit(15, 2), program As New RunningProgram()
            Dim window As Form1 = program.Window
            ' With 2 the unit reports damaged stored settings, and the write item stays enabled so
            ' that new settings can be written over them.
            Assert.StartsWith("この装置に保存されている設定データは壊れています", program.Connect())
            Assert.True(program.Run(Function() window.書込WToolStripMenuItem.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub VersionInformationShowsTheLastConnection()
        Using unit = PluggedPort.Unit(14), program As New RunningProgram()
            Dim window As Form1 = program.Window
            ' Opens the version dialog, reads the firmware and port labels as one string, closes
            ' the dialog with OK and waits for the menu click to return.
            Dim shown = Function()
                            Dim showing = program.Begin(Sub() window.バージョン情報ToolStripMenuItem.PerformClick())
                            Dim info = program.Dialog(Of frmVersionInfo)()
                            Dim labels = program.Run(Function() info.lblFirmwareNo.Text & " " & info.lblComPort.Text)
                            program.Run(Sub() info.btnOK.PerformClick())
                            program.Finish(showing)
                            Return labels
                        End Function
            ' Before any connection both labels read NA. After connecting they show firmware 14
            ' and the PluggedPort.Link path.
            Assert.Equal("NA NA", shown())
            program.Connect()
            Assert.Equal("14 " & PluggedPort.Link, shown())
        End Using
    End Sub

End Class
