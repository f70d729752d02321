' Builds a list of image files from a folder, a file dialog or drag and drop, then re-encodes each
' one as JPEG into a chosen output folder, optionally scaling it first. Each add path merges new
' paths into ListBox1, removes duplicates and recomputes the count and total size in Label3.
' btnStart copies the list and the resize options from frmServise into fields and starts one
' worker thread running Thread. That thread calls SavePicture for each file, and Timer1 polls the
' shared counters kol and potok to drive the progress bar and show the final output size.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Running total in megabytes of the written output files. SavePicture adds to it and
    ''' Timer1_Tick reports it once the worker finishes; btnStart resets it to zero.
    ''' </summary>
    Dim newsize As Double = 0

    Private Sub btnAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFolder.Click
        Dim pIn As String
        FBD1.ShowDialog()
        If FBD1.SelectedPath.Length > 1 Then

            pIn = FBD1.SelectedPath
            ' A three-character pattern such as "*.jpg" or "*.tif" also matches longer extensions
            ' like .jpeg or .tiff, so some files arrive twice and the pass below is needed.
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.jpg"))
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.jpeg"))
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.png"))
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.tif"))
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.tiff"))
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.gif"))
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.bmp"))
            ListBox1.Items.AddRange(System.IO.Directory.GetFiles(pIn, "*.jpe"))

            '------------------------------------------------------------------------------
            'Here, we remove the duplicates

            Dim str As New List(Of String), i As Integer
            ' Rebuilds the list from Distinct over the current items, so a path already in the
            ' list from an earlier add is dropped too. The comparison is case-sensitive ordinal
            ' string equality.
            For i = 0 To ListBox1.Items.Count - 1
                str.Add(ListBox1.Items(i))
            Next
            ListBox1.Items.Clear()
            Dim newColl As IEnumerable(Of String) = str.Distinct()
            ListBox1.Items.AddRange(newColl.ToArray())
            '------------------------------------------------------------------------------
            Dim f As System.IO.FileInfo
            Dim k As Double = 0
            For i = 0 To ListBox1.Items.Count - 1
                f = New FileInfo(ListBox1.Items(i))
                ' Converts bytes to megabytes, for example 2,097,152 bytes gives 2.000 in the
                ' label.
                k += f.Length / 1024 / 1024
            Next
            Label3.Text = "кол-во картинок: " & ListBox1.Items.Count & " общий размер: " & Format(k, "0.000") & " мб"
            If ListBox1.Items.Count > 0 Then
                ' Previews the first item, which is not necessarily the newest file added.
                PictureBox1.ImageLocation = ListBox1.Items(0)
            End If

        End If
    End Sub

    Private Sub btnAddImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddImg.Click
        OFD1.ShowDialog()
        If OFD1.SafeFileNames.Length > 0 Then
            Dim ext As String
            For j As Integer = 0 To OFD1.FileNames.Length - 1
                ' Lower-cases the extension so that ".JPG" passes the same test as ".jpg". Files
                ' with any other extension are skipped.
                ext = IO.Path.GetExtension(OFD1.FileNames(j)).ToLower()

                If ext = ".png" Or _
                   ext = ".jpg" Or _
                   ext = ".jpeg" Or _
                   ext = ".tiff" Or _
                   ext = ".tif" Or _
                   ext = ".gif" Or _
                   ext = ".bmp" Or _
                   ext = ".jpe" Then
                    ListBox1.Items.Add(OFD1.FileNames(j))

                End If
            Next
            ' Same duplicate removal and size recount as the folder handler, so adding the same
            ' file twice leaves one entry.
            Dim str As New List(Of String), i As Integer
            For i = 0 To ListBox1.Items.Count - 1
                str.Add(ListBox1.Items(i))
            Next
            ListBox1.Items.Clear()
            Dim newColl As IEnumerable(Of String) = str.Distinct()
            ListBox1.Items.AddRange(newColl.ToArray())
            '------------------------------------------------------------------------------

            Dim f As System.IO.FileInfo
            Dim k As Double = 0
            For i = 0 To ListBox1.Items.Count - 1
                f = New FileInfo(ListBox1.Items(i))
                k += f.Length / 1024 / 1024
            Next
            Label3.Text = "кол-во картинок: " & ListBox1.Items.Count & " общий размер: " & Format(k, "0.000") & " мб"
            If ListBox1.Items.Count > 0 Then
                PictureBox1.ImageLocation = ListBox1.Items(0)
            End If

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FBD1.ShowDialog()
        If FBD1.SelectedPath.Length > 1 Then
            ' Only the destination folder is chosen here; btnStart reads it from TextBox2 and
            ' refuses to run while it is empty.
            TextBox2.Text = FBD1.SelectedPath
        End If
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        GC.Collect()
        Timer1.Stop()
        Timer1.Enabled = False
        Try
            ' Errors from deleting and recreating the Picture folder under the startup path are
            ' swallowed, so the run continues whatever state that folder is in.
            System.IO.Directory.Delete(Application.StartupPath & "\Picture\")
        Catch ex As Exception

        End Try
        Try
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Picture\")
        Catch ex As Exception

        End Try

        If TextBox2.Text = "" Then
            MsgBox("Необходимо выбрать папку назначения")
            Exit Sub
        End If

        If ListBox1.Items.Count < 1 Then
            MsgBox("Нет изображений для обработки")

            Exit Sub
        End If

        ' Disabled until Timer1_Tick sees the worker finish, which stops a second run from
        ' starting over the shared fields.
        btnStart.Enabled = False
        Dim pOut As String = TextBox2.Text
        ' The resize options are read from frmServise only when its checkbox is on. Val turns
        ' unreadable text into 0 before it is stored in the Integer fields.
        resizePic = frmServise.CheckBox1.Checked
        If resizePic Then
            If frmServise.RadioButton1.Checked = True Then
                resizeWidth = True
                resizeHeight = False
                resizeMy = False
                new_width = Val(frmServise.txtWidth.Text)
            End If
            If frmServise.RadioButton2.Checked = True Then
                resizeHeight = True
                resizeWidth = False
                resizeMy = False
                new_height = Val(frmServise.txtHeight.Text)
            End If
            If frmServise.RadioButton3.Checked = True Then
                resizeMy = True
                resizeHeight = False
                resizeWidth = False
                new_width2 = Val(frmServise.txtWidth2.Text)
                new_height2 = Val(frmServise.txtHeight2.Text)
            End If
            noResizePic = frmServise.checkNoResize.Checked

        End If


        ' The maximum equals the file count, because kol rises by one for each file, including
        ' files that fail.
        ProgressBar1.Maximum = ListBox1.Items.Count
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        newsize = 0
        kachestvo = frmServise.TrackBar1.Value


        ' The local pOut shadows the field of the same name, so Me is needed to store it for the
        ' worker thread.
        Me.pOut = pOut
        listFile.Clear()
        potok = 0
        kol = 0
        ' The worker reads from this copy, not from ListBox1, so it does not touch the control
        ' from its own thread.
        For i As Integer = 0 To ListBox1.Items.Count - 1
            listFile.Add(ListBox1.Items(i))
        Next

        ' Starts a single worker with id 1. Thread turns the id into a start index of 0, so this
        ' one thread covers the whole list.
        For i As Integer = 1 To 1
            Dim oT As New System.Threading.Thread(AddressOf Me.Thread)
            oT.Start(i)
            System.Threading.Thread.Sleep(500)
        Next
        ' The timer is started only after the worker, and it is the only thing that notices
        ' completion and re-enables btnStart.
        Timer1.Enabled = True
        Timer1.Start()

        GC.Collect()
    End Sub

    ''' <summary>
    ''' State shared between the UI thread and the worker. btnStart writes it before the thread
    ''' starts, SavePicture reads it, and kol and potok carry progress back to Timer1_Tick.
    ''' </summary>
    Dim listFile As New List(Of String)
    Dim potok As Integer = 0
    Dim kachestvo As Integer
    Dim pOut As String
    Dim kol As Integer = 0

    Dim resizePic As Boolean = False
    Dim resizeWidth As Boolean = True
    Dim resizeHeight As Boolean = False
    Dim resizeMy As Boolean = False
    Dim new_width As Integer = 200
    Dim new_height As Integer = 200
    Dim new_width2 As Integer = 200
    Dim new_height2 As Integer = 200
    Dim noResizePic As Boolean = True

    ''' <summary>
    ''' Shared lock object used only around the kol increment.
    ''' </summary>
    Private Shared locker As Object = New Object()

    ''' <summary>
    ''' Takes Object so it can be passed to a thread start. It processes listFile from index id - 1
    ''' to the end, then increments potok, which is the signal Timer1_Tick waits for.
    ''' </summary>
    Public Sub Thread(ByVal id)
        Dim d As Integer = id - 1

        For i As Integer = d To listFile.Count - 1
            SavePicture(listFile(i), pOut, kachestvo)
            System.Threading.Thread.Sleep(200)
        Next
        potok = potok + 1


    End Sub

    ''' <summary>
    ''' Writes pathIn as JPEG at quality kach into pathOut under the same file name. The original
    ''' extension is kept, so a.png holds JPEG data.
    ''' </summary>
    Public Sub SavePicture(ByVal pathIn As String, ByVal pathOut As String, Optional ByVal kach As Integer = 95)
        Try
            ' Reads the whole file into memory and closes it at once, so the source file stays
            ' locked only while it is being read.
            Dim FS As New FileStream(pathIn, FileMode.Open, FileAccess.Read)
            Dim TheImage As BinaryReader = New BinaryReader(FS)
            Dim TheBTS As Byte() = TheImage.ReadBytes(FS.Length)
            FS.Dispose()

            Dim memStream As New IO.MemoryStream()
            memStream.Write(TheBTS, 0, TheBTS.Length)
            TheBTS = Nothing

            Dim imgStream As Image = Image.FromStream(memStream)
            ' Image.FromStream needs its stream for the image's lifetime, so the image is copied
            ' into an independent Bitmap before both are disposed.
            Dim bmpImg As New System.Drawing.Bitmap(imgStream) 'грузим в память
            imgStream.Dispose()
            memStream.Dispose()

            Dim t As Integer = bmpImg.Width
            Dim p As Integer = bmpImg.Height
            If resizePic = True Then
                If resizeWidth = True Then
                    t = new_width
                    ' Keeps the aspect ratio from the target width. For example, 1600x1200 with
                    ' new_width 800 gives 1200 / (1600 / 800) = 600. The Double result is rounded
                    ' to Integer on assignment.
                    p = bmpImg.Height / (bmpImg.Width / new_width)
                End If
                If resizeHeight = True Then
                    ' Height-led mode works the same way. For example, 1600x1200 with new_height
                    ' 300 gives t = 1600 / (1200 / 300) = 400.
                    t = bmpImg.Width / (bmpImg.Height / new_height)
                    p = new_height
                End If
                If resizeMy = True Then
                    ' Exact size mode can change the aspect ratio, because both sides come
                    ' straight from the text fields.
                    t = new_width2
                    p = new_height2
                End If
                If noResizePic = True Then
                    ' When the no-enlarge option is on, an image narrower than new_width keeps its
                    ' own size. For example, a 150-pixel-wide image with new_width 200 stays 150
                    ' wide. The test uses new_width in every mode.
                    If bmpImg.Width < new_width Then
                        t = bmpImg.Width
                        p = bmpImg.Height
                    End If
                End If

            End If


            Dim imgNew As New System.Drawing.Bitmap(t, p) 'новая матрица данных

            Dim gr As System.Drawing.Graphics 'новое полотно
            gr = Graphics.FromImage(imgNew) 'определяем полотно

            gr.InterpolationMode = Drawing2D.InterpolationMode.Default
            ' Scales the whole source into the full new bitmap, which does the actual resize. When
            ' no resize applies, t and p equal the source size.
            gr.DrawImage(bmpImg, New Rectangle(0, 0, t, p))
            gr.Dispose()
            bmpImg.Dispose()

            Dim jgpEncoder As ImageCodecInfo = GetEncoder(Imaging.ImageFormat.Jpeg)
            Dim myEncoder As Imaging.Encoder = Imaging.Encoder.Quality
            Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters(1)
            ' kach comes from frmServise.TrackBar1 and is passed as the only encoder parameter,
            ' the JPEG quality.
            Dim myEncoderParameter As New EncoderParameter(myEncoder, kach)
            myEncoderParameters.Param(0) = myEncoderParameter

            Dim pa As String = IO.Path.Combine(pathOut, IO.Path.GetFileName(pathIn))
            imgNew.Save(pa, jgpEncoder, myEncoderParameters)
            imgNew.Dispose()

            myEncoderParameter.Dispose()
            myEncoderParameters.Dispose()

            Dim f As System.IO.FileInfo = New FileInfo(pa)
            ' Measures the file just written to add its size to the output total shown at the end.
            newsize = newsize + f.Length / 1024 / 1024
        Catch ex As Exception
            ' Failures are reported per file by a message box, and processing continues with the
            ' next file.
            MsgBox(ex.Message)
        End Try
        SyncLock locker
            ' kol is counted even when the file failed, so the progress bar still reaches its
            ' maximum.
            kol = kol + 1
        End SyncLock
        GC.Collect()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' potok stays 0 while the worker runs. It becomes 1 after the last SavePicture returns,
        ' and then the summary is shown and the timer stops.
        If potok < 1 Then
            ProgressBar1.Value = kol
            System.Windows.Forms.Application.DoEvents()
        Else
            ' Only this branch reports newsize, so the output total appears once per run.
            Label7.Text = "новый размер: " & Format(newsize, "0.000") & " мб"
            ProgressBar1.Value = 0
            btnStart.Enabled = True
            Timer1.Stop()
            Timer1.Enabled = False
            MsgBox("Процесс завершен")

        End If


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ListBox1.Items.Clear()
        Label3.Text = "..."
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' Removes only the selected entry, then recomputes the count and size label from the
        ' remaining files.
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Dim f As System.IO.FileInfo
        Dim k As Double = 0
        For i As Integer = 0 To ListBox1.Items.Count - 1
            f = New FileInfo(ListBox1.Items(i))
            k += f.Length / 1024 / 1024
        Next
        Label3.Text = "кол-во картинок: " & ListBox1.Items.Count & " общий размер: " & Format(k, "0.000") & " мб"


    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop


        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' FileDrop data is an array of full paths for the dropped items.
            Dim s() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim Ext As String = System.IO.Path.GetExtension(s(0))
            ' The check is made on the first dropped path only. If it has no extension, for
            ' example a folder, the whole drop is ignored.
            If Ext <> "" Then
                Dim ext2 As String
                For j As Integer = 0 To s.Length - 1
                    ext2 = IO.Path.GetExtension(s(j)).ToLower()


                    If ext2 = ".png" Or _
                       ext2 = ".jpg" Or _
                       ext2 = ".jpeg" Or _
                       ext2 = ".tiff" Or _
                       ext2 = ".tif" Or _
                       ext2 = ".gif" Or _
                       ext2 = ".bmp" Or _
                       ext2 = ".jpe" Then
                        ' Applies the same extension filter as btnAddImg, so unsupported files in
                        ' a mixed drop are skipped silently.
                        ListBox1.Items.Add(s(j))

                    End If
                Next

                Dim str As New List(Of String), i As Integer
                For i = 0 To ListBox1.Items.Count - 1
                    str.Add(ListBox1.Items(i))
                Next
                ListBox1.Items.Clear()
                Dim newColl As IEnumerable(Of String) = str.Distinct()
                ListBox1.Items.AddRange(newColl.ToArray())
                '------------------------------------------------------------------------------

                Dim f As System.IO.FileInfo
                Dim k As Double = 0
                For i = 0 To ListBox1.Items.Count - 1
                    f = New FileInfo(ListBox1.Items(i))
                    k += f.Length / 1024 / 1024
                Next
                Label3.Text = "кол-во картинок: " & ListBox1.Items.Count & " общий размер: " & Format(k, "0.000") & " мб"

            End If
        End If


    End Sub

    Private Sub ListBox1_DragEnter(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter

        ' Always shows the copy cursor. Filtering happens on drop, not here.
        e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://picture-tools.example/program.aspx?id=86")
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Context menu twin of Button5: removes the selection and recounts.
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Dim f As System.IO.FileInfo
        Dim k As Double = 0
        For i As Integer = 0 To ListBox1.Items.Count - 1
            f = New FileInfo(ListBox1.Items(i))
            k += f.Length / 1024 / 1024
        Next
        Label3.Text = "кол-во картинок: " & ListBox1.Items.Count & " общий размер: " & Format(k, "0.000") & " мб"
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Context menu twin of Button4: empties the list and resets the label.
        ListBox1.Items.Clear()
        Label3.Text = "..."
    End Sub

    Private Sub ОПрограммеToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://picture-tools.example/program.aspx?id=86")
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex >= 0 Then

            ' Shows the clicked file in the preview. ImageLocation loads it from the path.
            PictureBox1.ImageLocation = CStr(ListBox1.Items(ListBox1.SelectedIndex))
        End If

    End Sub

    Private Sub СправкаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СправкаToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://picture-tools.example/program.aspx?id=86")
    End Sub

    Private Sub СервисToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СервисToolStripMenuItem.Click
        ' Opens the settings dialog whose controls btnStart reads at the next run.
        frmServise.ShowDialog()
    End Sub

    Private Sub ВыходToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВыходToolStripMenuItem.Click
        End
    End Sub
    ''' <summary>
    ''' Owner-draw handler: puts a 16x16 icon on the left of each row and the path text to its
    ''' right.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        If e.Index < 0 Then Return

        Dim bmpRes As Bitmap = My.Resources.picture_3212
        ' Works on a copy so the resource bitmap can be disposed at once. The copy is disposed at
        ' the end of the handler.
        Dim bmp As Bitmap = New Bitmap(bmpRes)
        bmpRes.Dispose()
        e.DrawBackground()

        ' здесь e.Bounds представляет собой прямоугольник, соответствующий элементу списка. 
        ' иконку масштабируем точно под прямоугольник, используя Icon.FromHandle. 
        ' 16 - ширина, 16 - высота
        ' 17.09.2009 Выравниваем картинку по высеоте как в ItemHeight

        Dim hIcon As IntPtr = bmp.GetHicon()
        Dim icoHandle As System.Drawing.Icon = System.Drawing.Icon.FromHandle(hIcon)
        ' Makes a 16x16 icon from the handle-backed icon to fit the icon slot of the row.
        Dim ico As System.Drawing.Icon = New System.Drawing.Icon(icoHandle, 16, 16)
        Dim rectImage As New System.Drawing.Rectangle(e.Bounds.Left, e.Bounds.Top, 16, e.Bounds.Height)
        ' текст рисуем, сдвинув на 16 пикселов вправо и соответственно уменьшив ширину
        Dim rectText As New System.Drawing.Rectangle(e.Bounds.Left + 16, e.Bounds.Top, e.Bounds.Width - 16, e.Bounds.Height)

        ' The default text colour is black. Selected rows switch to the system highlight text
        ' colour over the background drawn by DrawBackground.
        Dim brush As Brush = System.Drawing.Brushes.Black
        ' сложный вопрос - как определить, выделен ли элемент списка?.. 
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' ну, видимо, так 
            brush = System.Drawing.SystemBrushes.HighlightText
        End If
        e.Graphics.DrawString(ListBox1.Items(e.Index).ToString(), e.Font, brush, rectText, System.Drawing.StringFormat.GenericDefault)
        e.Graphics.DrawIcon(ico, rectImage)
        e.DrawFocusRectangle()
        ' Icon.FromHandle does not own the handle that GetHicon made, so it is destroyed here, on
        ' Windows, where user32 is.
        ico.Dispose()
        icoHandle.Dispose()
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hIcon)
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Win32 call that frees the icon handle created by GetHicon.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    Private Sub CMS1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMS1.Opening

    End Sub
End Class
