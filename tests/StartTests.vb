''' <summary>
''' Starts the program without plugging in a PluggedPort and checks its first window: the title, and
''' the settings groups and the 上書き保存 and 書込 menus all disabled.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheProgramOpensItsMainWindowWithTheSettingsLocked()
        Using program As New RunningProgram()
            Dim window As Form1 = program.Window
            ' The asserts run on the program's thread, and a failure there is rethrown by
            ' EndInvoke in Finish, so it fails the test.
            program.Run(Sub()
                            Assert.Equal("Flatshifter Connector", window.Text)
                            Assert.False(window.gbPressureInitialization.Enabled)
                            Assert.False(window.gbSwitchingMinus.Enabled)
                            Assert.False(window.gbSwitchingPlus.Enabled)
                            Assert.False(window.上書き保存SToolStripMenuItem.Enabled)
                            Assert.False(window.書込WToolStripMenuItem.Enabled)
                            Assert.Equal(Environment.OSVersion.Version.Major, window.gOSVersion)
                        End Sub)
        End Using
    End Sub

End Class
