Public Class FileTests
    Implements IDisposable

    Private ReadOnly gFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Field initializers run in declaration order, so the port exists before gProgram starts the
    ''' program.
    ''' </summary>
    Private ReadOnly gUnit As PluggedPort = PluggedPort.Unit()
    Private ReadOnly gProgram As New RunningProgram()
    Private ReadOnly gWindow As Form1 = gProgram.Window

    Public Sub New()
        Directory.CreateDirectory(gFolder)
        gProgram.Run(Sub()
                         gWindow.SaveFileDialog1.InitialDirectory = gFolder
                         gWindow.OpenFileDialog1.InitialDirectory = gFolder
                     End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gProgram.Dispose()
        gUnit.Dispose()
        Directory.Delete(gFolder, True)
    End Sub

    Private Sub Choose(item As ToolStripMenuItem, dialog As FileDialog, name As String)
        Dim choosing = gProgram.Begin(Sub() item.PerformClick())
        gProgram.ChooseFile(dialog, Path.Combine(gFolder, name))
        gProgram.Finish(choosing)
    End Sub

    <Fact>
    Public Sub SavedSettingsComeBackWhenTheFileIsOpened()
        gProgram.Connect()
        Dim saved = gProgram.Run(Function()
                                     ' The later 0.3 fill moves every control whose range is wide
                                     ' enough: a 0 to 25 control gets 20 here and Math.Round(7.5)
                                     ' = 8 later.
                                     Fill(gWindow, 0.8D)
                                     Return Snapshot(gWindow)
                                 End Function)
        'the file format holds no LED brightness
        saved.Remove("cmbLedBrightnessBlue")
        saved.Remove("cmbLedBrightnessRed")
        ' No file is open yet, so 上書き保存 opens the save dialog, and a saved file is always 200
        ' bytes.
        Choose(gWindow.上書き保存SToolStripMenuItem, gWindow.SaveFileDialog1, "a.qcf")
        Assert.Equal(200, New FileInfo(Path.Combine(gFolder, "a.qcf")).Length)
        Assert.Equal("Flatshifter Connector - a.qcf", gProgram.Run(Function() gWindow.Text))

        gProgram.Run(Sub() Fill(gWindow, 0.3D))
        Choose(gWindow.設定を開くOToolStripMenuItem, gWindow.OpenFileDialog1, "a.qcf")
        ' Only the keys still in saved are compared, so the LED choices left at the 0.3 fill are
        ' ignored.
        Assert.Equal(saved, gProgram.Run(Function() Snapshot(gWindow)).Where(Function(v) saved.ContainsKey(v.Key)))
        Assert.Equal("Flatshifter Connector - a.qcf", gProgram.Run(Function() gWindow.Text))
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheNewNameAndLaterSavesGoThere()
        gProgram.Connect()
        Choose(gWindow.上書き保存SToolStripMenuItem, gWindow.SaveFileDialog1, "a.qcf")
        Choose(gWindow.名前をつけて保存AToolStripMenuItem, gWindow.SaveFileDialog1, "b.qcf")
        Assert.Equal("Flatshifter Connector - b.qcf", gProgram.Run(Function() gWindow.Text))
        Dim first = File.ReadAllBytes(Path.Combine(gFolder, "a.qcf"))
        Assert.Equal(first, File.ReadAllBytes(Path.Combine(gFolder, "b.qcf")))

        gProgram.Run(Sub()
                         gWindow.numIgnoreTimeMinus.Value = 1234
                         ' Run rather than Begin: once b.qcf is known no dialog may open, or
                         ' Finish would time out after 20 s.
                         gWindow.上書き保存SToolStripMenuItem.PerformClick()
                     End Sub)
        Assert.Equal(first, File.ReadAllBytes(Path.Combine(gFolder, "a.qcf")))
        Assert.NotEqual(first, File.ReadAllBytes(Path.Combine(gFolder, "b.qcf")))
        Assert.Equal("Flatshifter Connector - b.qcf", gProgram.Run(Function() gWindow.Text))
    End Sub

    <Fact>
    Public Sub AFileNotForThisProductOrOutOfRangeIsRefused()
        gProgram.Connect()
        Choose(gWindow.上書き保存SToolStripMenuItem, gWindow.SaveFileDialog1, "good.qcf")
        Dim good = File.ReadAllBytes(Path.Combine(gFolder, "good.qcf"))
        Dim before = gProgram.Run(Function() Snapshot(gWindow))

        Dim otherProduct = CType(good.Clone(), Byte())
        ' Only byte 3 changes and the length stays 200, so the refusal must come from the product
        ' check.
        otherProduct(3) = 21
        File.WriteAllBytes(Path.Combine(gFolder, "other.qcf"), otherProduct)
        ' This file is one byte short of a saved file, and it gets the same message as the other
        ' product's file.
        File.WriteAllBytes(Path.Combine(gFolder, "short.qcf"), good.Take(199).ToArray())
        For Each name In {"other.qcf", "short.qcf"}
            Dim opening = gProgram.Begin(Sub() gWindow.設定を開くOToolStripMenuItem.PerformClick())
            gProgram.ChooseFile(gWindow.OpenFileDialog1, Path.Combine(gFolder, name))
            Assert.Equal("本製品用の設定ファイルではありません", gProgram.Answer())
            gProgram.Finish(opening)
            Assert.Equal(before, gProgram.Run(Function() Snapshot(gWindow)))
        Next

        Dim outOfRange = CType(good.Clone(), Byte())
        outOfRange(32) = 26    'numOnRecognitionCountMinus goes up to 25
        File.WriteAllBytes(Path.Combine(gFolder, "range.qcf"), outOfRange)
        Dim openingRange = gProgram.Begin(Sub() gWindow.設定を開くOToolStripMenuItem.PerformClick())
        gProgram.ChooseFile(gWindow.OpenFileDialog1, Path.Combine(gFolder, "range.qcf"))
        ' A file that passes the product and length checks but holds an out-of-range value gets a
        ' different message.
        Assert.Equal("設定ファイル異常のため読み込みを中断しました", gProgram.Answer())
        gProgram.Finish(openingRange)

        'a refused file does not become the one that 上書き保存 writes to
        gProgram.Run(Sub() gWindow.上書き保存SToolStripMenuItem.PerformClick())
        ' The unchanged bytes and a title naming good.qcf together show that the save went to the
        ' last accepted file.
        Assert.Equal(outOfRange, File.ReadAllBytes(Path.Combine(gFolder, "range.qcf")))
        Assert.Equal("Flatshifter Connector - good.qcf", gProgram.Run(Function() gWindow.Text))
    End Sub

End Class
