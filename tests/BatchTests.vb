''' <summary>
''' Drives the main window's batch run end to end: each test adds pictures to the list, sets the
''' settings dialog through its menu, clicks the start button, then opens the written files in the
''' out folder to check their format and size. Configure and Start each run inside a ModalAnswers,
''' which answers the settings dialog and the message boxes and records their texts in order.
''' Settings kept in the dialog carry over from one Configure call to the next within a test, so
''' later calls change only what differs.
''' </summary>
Public Class BatchTests
    Inherits MainWindowTest

    ''' <summary>
    ''' Field initializers run after the base constructor, so dir already exists here; output goes
    ''' to a subfolder so written files keep the source names without overwriting the sources.
    ''' </summary>
    Private ReadOnly target As String = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "out")).FullName

    Sub New()
        main.TextBox2.Text = target
    End Sub

    Private Sub AddPicture(name As String, width As Integer, height As Integer, Optional noisy As Boolean = False)
        Dim path = IO.Path.Combine(dir, name)
        ' Fixed seed, so the noise, and with it the JPEG sizes compared below, is the same on
        ' every run.
        Dim random As New Random(1)
        Using bmp As New Bitmap(width, height)
            If noisy Then
                For x = 0 To width - 1
                    For y = 0 To height - 1
                        bmp.SetPixel(x, y, Color.FromArgb(random.Next(256), random.Next(256), random.Next(256)))
                    Next
                Next
            End If
            ' Saved as PNG only for a .png name, else as JPEG, so each source is a real file of
            ' the kind its name says.
            bmp.Save(path, If(name.EndsWith(".png"), Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
        End Using
        main.ListBox1.Items.Add(path)
    End Sub

    ' Sets the settings dialog as a user does, through the "Настройки" menu.
    Private Sub Configure(change As Action(Of frmServise))
        Using answers As New ModalAnswers(Sub(f) change(DirectCast(f, frmServise)))
            main.СервисToolStripMenuItem.PerformClick()
        End Using
    End Sub

    ' Clicks "СТАРТ" and, unless a message stops it at once, waits for the end of the batch.
    Private Function Start() As List(Of String)
        Using answers As New ModalAnswers()
            main.btnStart.PerformClick()
            ' A message that stops the run at once leaves the button enabled; otherwise it is
            ' disabled while the batch runs, and the test fails if the end message is not seen
            ' within 30 seconds.
            If Not main.btnStart.Enabled Then Assert.True(answers.WaitFor("Процесс завершен"))
            Return answers.Seen
        End Using
    End Function

    Private Function Written(name As String) As Size
        Using img = Image.FromFile(IO.Path.Combine(target, name))
            ' The output keeps the source name, so a.png is expected to hold JPEG data; the Using
            ' releases the file FromFile keeps open, so a later run can overwrite it.
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
            Return img.Size
        End Using
    End Function

    <Fact>
    Sub StartWritesEachPictureAsJpegResizedAsSet()
        AddPicture("a.png", 400, 300)
        AddPicture("b.jpg", 100, 50)
        Configure(Sub(s)
                      s.CheckBox1.Checked = True
                      s.RadioButton1.Checked = True
                      s.txtWidth.Text = "200"
                      s.checkNoResize.Checked = True
                      s.TrackBar1.Value = 50
                  End Sub)
        ' A picture that another program holds open for reading alone is still read.
        Using held As New IO.FileStream(IO.Path.Combine(dir, "b.jpg"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Assert.Equal({"Процесс завершен"}, Start())
        End Using
        ' By width 200 with aspect kept, 300*200/400 = 150; b, narrower than 200, is not enlarged
        ' because checkNoResize is on.
        Assert.Equal(New Size(200, 150), Written("a.png"))
        Assert.Equal(New Size(100, 50), Written("b.jpg"))
        ' Label7 reports the combined output size in megabytes, bytes / 1024 / 1024, with three
        ' decimals.
        Dim total = (New IO.FileInfo(IO.Path.Combine(target, "a.png")).Length + New IO.FileInfo(IO.Path.Combine(target, "b.jpg")).Length) / 1024 / 1024
        Assert.Equal("новый размер: " & Format(total, "0.000") & " мб", main.Label7.Text)
        Assert.True(main.btnStart.Enabled)

        Configure(Sub(s) s.CheckBox1.Checked = False)
        Start()
        Assert.Equal(New Size(400, 300), Written("a.png"))
        Assert.Equal(New Size(100, 50), Written("b.jpg"))
    End Sub

    <Fact>
    Sub StartWithoutFolderOrPicturesOnlySaysSo()
        main.TextBox2.Text = ""
        Assert.Equal({"Необходимо выбрать папку назначения"}, Start())
        main.TextBox2.Text = target
        Assert.Equal({"Нет изображений для обработки"}, Start())
        Assert.True(main.btnStart.Enabled)
    End Sub

    <Fact>
    Sub ResizeByHeightAndByOwnSize()
        AddPicture("a.png", 400, 300)
        Configure(Sub(s)
                      s.CheckBox1.Checked = True
                      s.RadioButton2.Checked = True
                      s.txtHeight.Text = "100"
                  End Sub)
        Start()
        ' By height 100, 400*100/300 = 133.3, which comes out as 133.
        Assert.Equal(New Size(133, 100), Written("a.png"))

        Configure(Sub(s)
                      ' CheckBox1 stays checked from the call above; own size ignores the aspect
                      ' ratio.
                      s.RadioButton3.Checked = True
                      s.txtWidth2.Text = "64"
                      s.txtHeight2.Text = "48"
                  End Sub)
        Start()
        Assert.Equal(New Size(64, 48), Written("a.png"))
    End Sub

    <Fact>
    Sub DoNotEnlargeKeepsNarrowPicturesEachTimeItIsOn()
        AddPicture("b.jpg", 100, 50)
        Configure(Sub(s)
                      s.CheckBox1.Checked = True
                      s.checkNoResize.Checked = False
                  End Sub)
        Start()
        Assert.Equal(New Size(200, 100), Written("b.jpg"))

        Configure(Sub(s) s.checkNoResize.Checked = True)
        Start()
        Assert.Equal(New Size(100, 50), Written("b.jpg"))
    End Sub

    <Fact>
    Sub QualityReachesTheJpegAndFolderMayEndInSeparator()
        AddPicture("n.png", 200, 200, noisy:=True)
        main.TextBox2.Text = target & IO.Path.DirectorySeparatorChar
        Dim sizes As New List(Of Long)
        For Each quality In {10, 100}
            Configure(Sub(s) s.TrackBar1.Value = quality)
            Start()
            sizes.Add(New IO.FileInfo(IO.Path.Combine(target, "n.png")).Length)
        Next
        ' Noise compresses badly, so quality 10 must give under half the bytes of quality 100; the
        ' failure message shows both sizes.
        Assert.True(sizes(0) * 2 < sizes(1), String.Join(" < ", sizes))
    End Sub

    <Fact>
    Sub UnreadableFileShowsItsErrorAndTheBatchGoesOnWithItsProgress()
        Dim bad = IO.Path.Combine(dir, "bad.png")
        IO.File.WriteAllText(bad, "no picture")
        main.ListBox1.Items.Add(bad)
        ' Enough pictures for the batch to outlast the first progress tick, 2 seconds in.
        For i = 1 To 12
            AddPicture(i & ".png", 40, 30)
        Next
        Dim seen As List(Of String), progress = 0
        Using sampler As New Timer With {.Interval = 50}
            ' This timer runs in the same message loop WaitFor pumps, keeping the highest progress
            ' value seen.
            AddHandler sampler.Tick, Sub() progress = Math.Max(progress, main.ProgressBar1.Value)
            sampler.Start()
            seen = Start()
        End Using
        ' The read error is shown first and the end message second; the bad file gets no output
        ' while the pictures after it are still written.
        Assert.Equal(2, seen.Count)
        Assert.Equal("Процесс завершен", seen(1))
        Assert.Equal(New Size(40, 30), Written("12.png"))
        Assert.False(IO.File.Exists(IO.Path.Combine(target, "bad.png")))
        ' At least one progress tick landed during the run, and the value stayed within the 13
        ' list items.
        Assert.InRange(progress, 1, 13)
    End Sub
End Class
