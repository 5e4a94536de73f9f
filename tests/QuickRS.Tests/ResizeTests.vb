''' <summary>
''' Drives the resize form as a user would and checks what lands on disk. xUnit makes a new instance
''' for each test, so the constructor gives every test its own temporary folder holding a 200x100
''' JPEG and a text file, and Dispose closes the form and deletes that folder. Each test sets
''' controls, clicks cmdExec, presses F5 or drops files, then uses Written to list new files by
''' relative path and Read to check their size and format. Errors are checked through the status bar
''' text.
''' </summary>
Public Class ResizeTests
    Implements IDisposable

    ReadOnly strFolder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    ReadOnly frm As New TestForm

    ''' <summary>
    ''' A 200x100 JPEG and a text file in a fresh folder, and the form shown on it with the source
    ''' format kept and sub-folders left out.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(strFolder)
        Using bmp As New Bitmap(200, 100)
            bmp.Save(Path.Combine(strFolder, "photo.jpg"), ImageFormat.Jpeg)
        End Using
        File.WriteAllText(Path.Combine(strFolder, "note.txt"), "not an image")
        frm.Show()
        frm.txtFolder.Text = strFolder
        frm.cbxFormat.SelectedIndex = 0
        frm.chkSubFolder.Checked = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
        Directory.Delete(strFolder, True)
    End Sub

    Private Function Written() As String()
        ' Paths are made relative to the test folder, so a file in strFolder\sub becomes
        ' sub\photo_W80.jpg; every source photo.jpg, in any folder, and the top-level note.txt are
        ' left out, and sorting keeps comparisons independent of listing order.
        Return Directory.GetFiles(strFolder, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(strFolder.Length + 1)).Where(Function(f) Path.GetFileName(f) <> "photo.jpg" And f <> "note.txt").OrderBy(Function(f) f).ToArray()
    End Function

    Private Function Read(ByVal strName As String) As (Size As Size, Format As ImageFormat)
        ' Image.FromFile keeps the file locked until the image is disposed, so disposing here lets
        ' tests delete the output and Dispose delete the folder.
        Using img As Image = Image.FromFile(Path.Combine(strFolder, strName))
            Return (img.Size, img.RawFormat)
        End Using
    End Function

    <Fact>
    Public Sub ExecResizesByEachRule()
        Dim blnDisabledWhileRunning As Boolean
        ' The flag is ORed on every count update, so it records whether the format box was
        ' disabled at any point during a run.
        AddHandler frm.sbrFileCount.TextChanged, Sub() blnDisabledWhileRunning = blnDisabledWhileRunning Or Not frm.cbxFormat.Enabled

        ' Worked sizes from the 200x100 source: width 80 keeps the ratio for 80x40, height 25
        ' gives 50x25, 30 by 40 ignores the ratio, and 150% gives 300x150; each rule adds its own
        ' name suffix.
        Dim rules = {
            (frm.optResize1, frm.txtWidth1, "80", "photo_W80.jpg", New Size(80, 40)),
            (frm.optResize2, frm.txtHeight2, "25", "photo_H25.jpg", New Size(50, 25)),
            (frm.optResize3, frm.txtWidth3, "30", "photo_30x40.jpg", New Size(30, 40)),
            (frm.optResize4, frm.txtZoom4, "150", "photo_150%.jpg", New Size(300, 150))}
        ' Set once because the third rule's tuple sets only the width.
        frm.txtHeight3.Text = "40"
        For Each rule In rules
            rule.Item1.Checked = True
            rule.Item2.Text = rule.Item3
            frm.cmdExec.PerformClick()
            Assert.Equal({rule.Item4}, Written())
            Assert.Equal(rule.Item5, Read(rule.Item4).Size)
            ' The count covers both files in the folder, the text file included, though only the
            ' JPEG yields output.
            Assert.Equal("2/2", frm.sbrFileCount.Text)
            ' Removed so the next rule's Written check sees only its own file.
            File.Delete(Path.Combine(strFolder, rule.Item4))
        Next
        Assert.NotNull(frm.PictureBox1.Image)
        Assert.True(blnDisabledWhileRunning)
        Assert.True(frm.cbxFormat.Enabled)
    End Sub

    <Fact>
    Public Sub FormatZeroKeepsSourceFormatAndOthersConvert()
        frm.optResize1.Checked = True
        frm.txtWidth1.Text = "80"
        frm.cmdExec.PerformClick()
        Assert.Equal(ImageFormat.Jpeg, Read("photo_W80.jpg").Format)
        File.Delete(Path.Combine(strFolder, "photo_W80.jpg"))

        ' Index 4 converts to PNG and changes the extension to match.
        frm.cbxFormat.SelectedIndex = 4
        frm.cmdExec.PerformClick()
        Assert.Equal({"photo_W80.png"}, Written())
        Assert.Equal(ImageFormat.Png, Read("photo_W80.png").Format)

        ' GDI+ has no encoder for these: Exif is JPEG data, a memory bitmap BMP, an icon holds
        ' PNG data after its 22-byte header, and a metafile is not written.
        frm.cbxFormat.SelectedIndex = 5
        frm.cmdExec.PerformClick()
        Assert.Equal(ImageFormat.Jpeg, Read("photo_W80.exif").Format)
        frm.cbxFormat.SelectedIndex = 10
        frm.cmdExec.PerformClick()
        Assert.Equal(ImageFormat.Bmp, Read("photo_W80.bmp").Format)
        frm.cbxFormat.SelectedIndex = 7
        frm.cmdExec.PerformClick()
        Dim bytIcon() As Byte = File.ReadAllBytes(Path.Combine(strFolder, "photo_W80.ico"))
        ' An icon file opens with reserved 0, type 1 and image count 1, then the entry's width and
        ' height bytes, here 80 and 40.
        Assert.Equal(New Byte() {0, 0, 1, 0, 1, 0, 80, 40}, bytIcon.Take(8))
        Using img As Image = Image.FromStream(New MemoryStream(bytIcon, 22, bytIcon.Length - 22))
            Assert.Equal(New Size(80, 40), img.Size)
        End Using
        frm.cbxFormat.SelectedIndex = 8
        frm.cmdExec.PerformClick()
        Assert.False(File.Exists(Path.Combine(strFolder, "photo_W80.emf")))
        Assert.Equal("メタファイル形式では保存できません", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub SubFolderFilesOnlyWhenBoxChecked()
        ' The copy is named photo.jpg, so Written hides the source in sub but shows any output
        ' beside it.
        Directory.CreateDirectory(Path.Combine(strFolder, "sub"))
        File.Copy(Path.Combine(strFolder, "photo.jpg"), Path.Combine(strFolder, "sub", "photo.jpg"))
        frm.optResize1.Checked = True
        frm.txtWidth1.Text = "80"
        frm.cmdExec.PerformClick()
        Assert.Equal({"photo_W80.jpg"}, Written())

        File.Delete(Path.Combine(strFolder, "photo_W80.jpg"))
        frm.chkSubFolder.Checked = True
        frm.cmdExec.PerformClick()
        Assert.Equal({"photo_W80.jpg", Path.Combine("sub", "photo_W80.jpg")}, Written())
    End Sub

    <Fact>
    Public Sub InvalidInputShowsMessageAndWritesNothing()
        ' Empty, non-numeric, zero and 401 are each rejected with their own status message.
        Dim cases = {
            (frm.optResize1, frm.txtWidth1, "", "幅を指定してください"),
            (frm.optResize2, frm.txtHeight2, "abc", "高さは数字を指定してください"),
            (frm.optResize3, frm.txtWidth3, "0", "幅は1以上の数字を指定してください"),
            (frm.optResize4, frm.txtZoom4, "401", "拡大・縮小率は1以上400以下の数字を指定してください")}
        For Each c In cases
            c.Item1.Checked = True
            c.Item2.Text = c.Item3
            frm.cmdExec.PerformClick()
            Assert.Equal(c.Item4, frm.sbrStatus.Text)
        Next

        frm.optResize1.Checked = True
        frm.txtWidth1.Text = "80"
        ' Valid size but a missing folder, so only the folder check can stop this run.
        frm.txtFolder.Text = Path.Combine(strFolder, "missing")
        frm.cmdExec.PerformClick()
        Assert.Equal("指定されたフォルダが存在しません。", frm.sbrStatus.Text)
        ' Nothing was deleted in this test, so this covers all five runs.
        Assert.Empty(Written())
    End Sub

    <Fact>
    Public Sub F5RunsExec()
        frm.optResize4.Checked = True
        frm.txtZoom4.Text = "50"
        frm.PressKey(Keys.F5)
        ' The 50% rule names its output with the percentage.
        Assert.Equal({"photo_50%.jpg"}, Written())
    End Sub

    <Fact>
    Public Sub DroppedFilesAreResized()
        ' The folder is cleared so output can come only from the dropped list; the dropped text
        ' file is skipped.
        frm.txtFolder.Clear()
        frm.optResize1.Checked = True
        frm.txtWidth1.Text = "80"
        frm.DropFiles({Path.Combine(strFolder, "photo.jpg"), Path.Combine(strFolder, "note.txt")})
        Assert.Equal({"photo_W80.jpg"}, Written())
    End Sub
End Class
