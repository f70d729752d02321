Imports PictureResize.My

''' <summary>
''' Checks the main window's list, preview, labels, menus and settings slider by raising their
''' events as a user would, with files made in the per-test folder.
''' </summary>
Public Class FormTests
    Inherits MainWindowTest

    ' A 1x1 PNG, padded with zeros to length where one is given.
    Private Function MakeFile(name As String, Optional length As Integer = 0) As String
        Dim path = IO.Path.Combine(dir, name)
        Using bmp As New Bitmap(1, 1)
            bmp.Save(path, Imaging.ImageFormat.Png)
        End Using
        ' SetLength pads the PNG with zeros, giving exact byte sizes for the megabyte totals;
        ' 1048576 bytes shows as 1.000 мб.
        If length > 0 Then
            Using file = IO.File.OpenWrite(path)
                file.SetLength(length)
            End Using
        End If
        Return path
    End Function

    ' Does what changes the preview, then lets the preview load as the program's message loop does.
    Private Sub Previewing(act As Action)
        Dim loaded = False
        ' LoadCompleted fires once the PictureBox has loaded ImageLocation asynchronously, which
        ' needs the message loop pumped below; the test fails after 10 seconds without it.
        AddHandler main.PictureBox1.LoadCompleted, Sub(o, e) loaded = True
        act()
        Dim deadline = Date.Now.AddSeconds(10)
        Do Until loaded OrElse Date.Now > deadline
            Application.DoEvents()
        Loop
        Assert.True(loaded)
    End Sub

    ' Raises a control's event as Windows Forms does, through its protected On... method.
    Private Shared Sub Raise(control As Control, method As String, e As EventArgs)
        ' Finds the protected method by name on the control's runtime type and invokes it with e
        ' as its only argument.
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Sub Drop(ParamArray paths As String())
        ' FileDrop data carrying the paths as a string array.
        Dim data As New DataObject(DataFormats.FileDrop, paths)
        Raise(main.ListBox1, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    Private Function Items() As String()
        Return main.ListBox1.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Sub StartOpensMainWindowWithIconImagesAndMenu()
        ' The default instance from My.Forms, a window separate from main.
        Dim start = MyProject.Forms.Form1
        start.Show()
        Assert.NotNull(start.Icon)
        For Each b In {start.btnAddImg, start.btnAddFolder, start.Button4, start.Button5}
            Assert.NotNull(b.Image)
        Next
        Assert.Equal({"&Файл", "&Настройки", "&О программе"}, start.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        start.Close()
    End Sub

    <Fact>
    Sub AddPicturesTakesTheChosenPictures()
        Dim a = MakeFile("a.png", 1048576), b = MakeFile("B.JPG")
        main.OFD1.InitialDirectory = dir
        ' Quoted, space-separated names relative to InitialDirectory pick both files when
        ' ModalAnswers accepts the dialog.
        main.OFD1.FileName = """a.png"" ""B.JPG"""
        Using answers As New ModalAnswers()
            Previewing(Sub() main.btnAddImg.PerformClick())
        End Using
        ' Order follows the chosen names, and the upper-case extension is accepted.
        Assert.Equal({a, b}, Items())
        Assert.Equal("кол-во картинок: 2 общий размер: 1.000 мб", main.Label3.Text)
        Assert.Equal(a, main.PictureBox1.ImageLocation)
    End Sub

    <Fact>
    Sub AddFolderTakesEachPictureOnce()
        ' Eight picture extensions at 131072 bytes each sum to 1048576 bytes, the 1.000 мб below;
        ' i.txt must be skipped.
        Dim names = {"a.png", "b.jpeg", "c.tif", "d.tiff", "e.jpe", "f.gif", "g.bmp", "h.jpg"}
        For Each name In names
            MakeFile(name, 131072)
        Next
        MakeFile("i.txt")
        main.FBD1.SelectedPath = dir
        Using answers As New ModalAnswers()
            Previewing(Sub() main.btnAddFolder.PerformClick())
            ' A second add of the same folder must not duplicate any row.
            Previewing(Sub() main.btnAddFolder.PerformClick())
        End Using
        Assert.Equal(names.Select(Function(n) IO.Path.Combine(dir, n)).OrderBy(Function(p) p), Items().OrderBy(Function(p) p))
        Assert.Equal("кол-во картинок: 8 общий размер: 1.000 мб", main.Label3.Text)
        Assert.Contains(main.PictureBox1.ImageLocation, Items())
    End Sub

    <Fact>
    Sub DropTakesPictureFilesOnceAndIgnoresAnItemWithoutExtension()
        Dim a = MakeFile("a.png", 3145728), b = MakeFile("B.JPG")
        ' a is dropped twice and c.txt is not a picture, so only a and b are listed; a alone is
        ' 3145728 bytes, 3.000 мб.
        Drop(a, b, MakeFile("c.txt"), a)
        Assert.Equal({a, b}, Items())
        Assert.Equal("кол-во картинок: 2 общий размер: 3.000 мб", main.Label3.Text)

        ' A drop holding a folder leaves the list as it was, d.png included.
        Drop(IO.Directory.CreateDirectory(IO.Path.Combine(dir, "folder")).FullName, MakeFile("d.png"))
        Assert.Equal({a, b}, Items())
    End Sub

    <Fact>
    Sub RowsAreDrawnAndThePreviewFollowsTheSelection()
        Drop(MakeFile("a.png"), MakeFile("b.png"))
        Using canvas As New Bitmap(255, 12), g = Graphics.FromImage(canvas)
            g.Clear(Color.White)
            Raise(main.ListBox1, "OnDrawItem", New DrawItemEventArgs(g, main.ListBox1.Font, New Rectangle(0, 0, 255, 12), 0, DrawItemState.None))
            ' Row 0 counts as drawn if some pixel on the middle row, x from 16 to 215, is dark on
            ' the white canvas.
            Dim drawn = Enumerable.Range(16, 200).Any(Function(x) canvas.GetPixel(x, 6).GetBrightness() < 0.5)
            Assert.True(drawn)
        End Using
        Previewing(Sub() main.ListBox1.SelectedIndex = 1)
        Assert.Equal(Items()(1), main.PictureBox1.ImageLocation)
    End Sub

    <Fact>
    Sub RemoveTakesOnlyTheSelectedRow()
        Dim a = MakeFile("a.png", 1048576), b = MakeFile("b.png", 2097152), c = MakeFile("c.png")
        Drop(a, b, c)
        Dim before = main.Label3.Text
        ' With no selection, remove changes neither the list nor the label.
        main.ListBox1.SelectedIndex = -1
        main.Button5.PerformClick()
        Assert.Equal({a, b, c}, Items())
        Assert.Equal(before, main.Label3.Text)

        Previewing(Sub() main.ListBox1.SelectedIndex = 1)
        main.Button5.PerformClick()
        Assert.Equal({a, c}, Items())
        ' Removing b leaves a's 1048576 bytes plus c's few bytes, 1.000 мб.
        Assert.Equal("кол-во картинок: 2 общий размер: 1.000 мб", main.Label3.Text)

        Previewing(Sub() main.ListBox1.SelectedIndex = 0)
        main.ToolStripMenuItem1.PerformClick()
        Assert.Equal({c}, Items())
        ' Only c's few bytes remain, which round to 0.000 мб.
        Assert.Equal("кол-во картинок: 1 общий размер: 0.000 мб", main.Label3.Text)
    End Sub

    <Fact>
    Sub ClearEmptiesTheList()
        ' Both the button and the menu item must empty the list and reset the label to "...".
        For Each clear As Action In {Sub() main.Button4.PerformClick(), Sub() main.ToolStripMenuItem2.PerformClick()}
            Drop(MakeFile("a.png"))
            clear()
            Assert.Empty(Items())
            Assert.Equal("...", main.Label3.Text)
        Next
    End Sub

    <Fact>
    Sub ChosenOutputFolderFillsTheBox()
        main.FBD1.SelectedPath = dir
        Using answers As New ModalAnswers()
            main.Button2.PerformClick()
        End Using
        Assert.Equal(dir, main.TextBox2.Text)
    End Sub

    <Fact>
    Sub SettingsQualityLabelFollowsTheSlider()
        ' Set on the default instance before the menu opens it, so the label must read 30% when
        ' the dialog shows.
        MyProject.Forms.frmServise.TrackBar1.Value = 30
        Dim labels As New List(Of String)
        Using answers As New ModalAnswers(Sub(f)
                                              Dim settings = DirectCast(f, frmServise)
                                              labels.Add(settings.lblKachestvo.Text)
                                              settings.TrackBar1.Value = 70
                                              ' Setting Value in code does not raise Scroll, so
                                              ' the event the label follows is raised by hand.
                                              Raise(settings.TrackBar1, "OnScroll", EventArgs.Empty)
                                              labels.Add(settings.lblKachestvo.Text)
                                          End Sub)
            main.СервисToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"30%", "70%"}, labels)
    End Sub
End Class
