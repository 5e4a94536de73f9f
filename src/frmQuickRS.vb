' Resizes every image in a chosen folder (optionally with its subfolders), or every file dropped
' onto the form, and writes each result beside its source with a suffix that names the new size.
' Load reads the output format, resize mode, sizes, folder and subfolder flag from an ini file,
' and FormClosed writes them back. cmdExec_Click or a drag fills strFileList. mainProcess then
' turns the checked option into intWidth, intHeight and intZoom, detects each file's format and
' calls fileProcess per image. fileProcess draws a preview into PictureBox1, computes the target
' size and saves the result. The combo's item order, FORMAT_EXTENSION and the format codes 1 to 10
' share one index ordering.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Public Class frmQuickRS
    ''' <summary>
    ''' Index 0 of cbxFormat means the output keeps the source file's extension and its detected
    ''' format.
    ''' </summary>
    Const NO_CHANGE As String = "変更しない"

    ''' <summary>
    ''' These display names are added to cbxFormat in this order, giving indices 1 to 10, which
    ''' FORMAT_EXTENSION and both Select Case blocks in fileProcess depend on.
    ''' </summary>
    Const BMP_FORMAT As String = "ビットマップ イメージ形式"
    Const GIF_FORMAT As String = "GIF イメージ形式"
    Const JPEG_FORMAT As String = "JPEG イメージ形式"
    Const PNG_FORMAT As String = "W3C PNG イメージ形式"
    Const EXIF_FORMAT As String = "Exif イメージ形式"
    Const TIFF_FORMAT As String = "TIFF イメージ形式"
    Const ICON_FORMAT As String = "Windows アイコン イメージ形式"
    Const EMF_FORMAT As String = "拡張メタファイル イメージ形式"
    Const WMF_FORMAT As String = "Windows メタファイル イメージ形式"
    Const MEMORY_BMP As String = "メモリ ビットマップ イメージ形式"

    ''' <summary>
    ''' Indexed by cbxFormat.SelectedIndex. Entry 0 is empty because index 0 reuses the source
    ''' extension, and the memory bitmap entry shares ".bmp" with entry 1.
    ''' </summary>
    ReadOnly FORMAT_EXTENSION() As String = {"", ".bmp", ".gif", ".jpg", ".png", ".exif", ".tif", ".ico", ".emf", ".wmf", ".bmp"}

    ''' <summary>
    ''' Scratch values shared by Load, FormClosed and mainProcess; each use assigns them first, so
    ''' nothing carries over between calls.
    ''' </summary>
    Dim strNumeric As String
    Dim intNumeric As Integer

    ''' <summary>
    ''' Set by mainProcess and read by fileProcess, with 0 meaning unset: option 1 fills only
    ''' intWidth, option 2 only intHeight, option 3 both, and option 4 only intZoom.
    ''' </summary>
    Dim intWidth As Integer = 0
    Dim intHeight As Integer = 0
    Dim intZoom As Integer = 0

    ''' <summary>
    ''' Holds the paths to process, filled either from a drag in DragEnter or from the folder
    ''' listing in cmdExec_Click, and walked by mainProcess.
    ''' </summary>
    Dim strFileList() As String

    Private Sub frmQuickRS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim frmAbout As frmAbout
        Select Case e.KeyCode
            Case Keys.F1
                frmAbout = New frmAbout
                frmAbout.LogoPictureBox.Image = My.Resources.QuickRS
                frmAbout.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here after the dialog returns.
                frmAbout.Dispose()
            Case Keys.F5
                cmdExec.PerformClick()
            Case Else
        End Select
    End Sub

    Private Sub frmQuickRS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.iconQuickRS

        ' The order of these Add calls fixes the indices that FORMAT_EXTENSION and fileProcess
        ' rely on, so new entries must go at matching positions.
        cbxFormat.Items.Add(NO_CHANGE)
        cbxFormat.Items.Add(BMP_FORMAT)
        cbxFormat.Items.Add(GIF_FORMAT)
        cbxFormat.Items.Add(JPEG_FORMAT)
        cbxFormat.Items.Add(PNG_FORMAT)
        cbxFormat.Items.Add(EXIF_FORMAT)
        cbxFormat.Items.Add(TIFF_FORMAT)
        cbxFormat.Items.Add(ICON_FORMAT)
        cbxFormat.Items.Add(EMF_FORMAT)
        cbxFormat.Items.Add(WMF_FORMAT)
        cbxFormat.Items.Add(MEMORY_BMP)

        ' 設定ファイルの読込み
        strNumeric = PrivateProfileString.GetIni( _
            Application.ProductName, "FORMAT", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")
        ' GetIni is passed an empty default, so a missing key reads as empty and falls back to
        ' index 0. A non-numeric value or an out-of-range index, such as "15" or "-1", also
        ' becomes 0, which keeps the Items lookup below in range.
        If IsNumeric(strNumeric) Then
            intNumeric = CInt(strNumeric)
            If intNumeric < 0 Or intNumeric >= cbxFormat.Items.Count Then
                intNumeric = 0
            End If
        Else
            intNumeric = 0
        End If
        ' Setting Text to an item's text also selects that item, so SelectedIndex read back in
        ' FormClosed matches what was restored.
        cbxFormat.Text = cbxFormat.GetItemText(cbxFormat.Items(intNumeric))

        ' 設定ファイルの読込み
        strNumeric = PrivateProfileString.GetIni( _
            Application.ProductName, "RESIZE", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")
        ' Any stored value other than "2", "3" or "4", including a missing one, checks option 1.
        Select Case strNumeric
            Case "2"
                optResize2.Checked = True
            Case "3"
                optResize3.Checked = True
            Case "4"
                optResize4.Checked = True
            Case Else
                optResize1.Checked = True
        End Select

        ' 設定ファイルの読込み
        strNumeric = PrivateProfileString.GetIni( _
            Application.ProductName, "WIDTH_1", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")
        ' Only numeric text is restored here. A stored "0" or "-5" passes, because range checks
        ' happen later in mainProcess.
        If IsNumeric(strNumeric) Then
            txtWidth1.Text = strNumeric
        Else
            txtWidth1.Clear()
        End If

        ' 設定ファイルの読込み
        strNumeric = PrivateProfileString.GetIni( _
            Application.ProductName, "HEIGHT_2", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")
        If IsNumeric(strNumeric) Then
            txtHeight2.Text = strNumeric
        Else
            txtHeight2.Clear()
        End If

        ' 設定ファイルの読込み
        strNumeric = PrivateProfileString.GetIni( _
            Application.ProductName, "WIDTH_3", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")
        If IsNumeric(strNumeric) Then
            txtWidth3.Text = strNumeric
        Else
            txtWidth3.Clear()
        End If

        ' 設定ファイルの読込み
        strNumeric = PrivateProfileString.GetIni( _
            Application.ProductName, "HEIGHT_3", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")
        If IsNumeric(strNumeric) Then
            txtHeight3.Text = strNumeric
        Else
            txtHeight3.Clear()
        End If

        ' 設定ファイルの読込み
        strNumeric = PrivateProfileString.GetIni( _
            Application.ProductName, "ZOOM_4", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")
        If IsNumeric(strNumeric) Then
            txtZoom4.Text = strNumeric
        Else
            txtZoom4.Clear()
        End If

        ' 設定ファイルの読込み
        txtFolder.Text = PrivateProfileString.GetIni( _
            Application.ProductName, "Folder", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini")

        ' 設定ファイルの読込み
        If PrivateProfileString.GetIni( _
            Application.ProductName, "SubFolder", String.Empty, _
            Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini") = "1" Then
            ' Only the exact value "1" checks the box; "0", empty or anything else leaves it
            ' clear.
            chkSubFolder.Checked = True
        Else
            chkSubFolder.Checked = False
        End If

        ' The file counter stays blank until a run starts.
        sbrStatus.Text = "[F1] バージョン情報"
        sbrFileCount.Text = String.Empty
    End Sub

    Private Sub frmQuickRS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' SelectedIndex is -1 when nothing is selected; Load maps "-1" back to index 0.
        strNumeric = CStr(cbxFormat.SelectedIndex)
        PrivateProfileString.PutIni(Me.ProductName, "FORMAT", _
            strNumeric, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")

        If optResize2.Checked = True Then
            PrivateProfileString.PutIni(Me.ProductName, "RESIZE", "2", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        ElseIf optResize3.Checked = True Then
            PrivateProfileString.PutIni(Me.ProductName, "RESIZE", "3", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        ElseIf optResize4.Checked = True Then
            PrivateProfileString.PutIni(Me.ProductName, "RESIZE", "4", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni(Me.ProductName, "RESIZE", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If

        ' Text boxes are saved verbatim, even if invalid, and Load discards anything non-numeric
        ' on the next start.
        PrivateProfileString.PutIni(Me.ProductName, "WIDTH_1", txtWidth1.Text, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        PrivateProfileString.PutIni(Me.ProductName, "HEIGHT_2", txtHeight2.Text, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        PrivateProfileString.PutIni(Me.ProductName, "WIDTH_3", txtWidth3.Text, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        PrivateProfileString.PutIni(Me.ProductName, "HEIGHT_3", txtHeight3.Text, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        PrivateProfileString.PutIni(Me.ProductName, "ZOOM_4", txtZoom4.Text, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")

        PrivateProfileString.PutIni(Me.ProductName, "Folder", txtFolder.Text, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")

        If chkSubFolder.Checked = True Then
            PrivateProfileString.PutIni(Me.ProductName, "SubFolder", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni(Me.ProductName, "SubFolder", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
    End Sub

    ''' <summary>
    ''' Only file drops are accepted. Any other data shows the no-drop cursor and leaves strFileList
    ''' as it was.
    ''' </summary>
    Private Sub frmQuickRS_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        ' The dropped paths are captured on enter, and DragDrop uses whatever this last stored. A
        ' dropped folder stays in the list, but mainProcess skips it because File.Exists is false
        ' for a directory.
        strFileList = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
    End Sub

    Private Sub frmQuickRS_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        ' Size validation happens inside mainProcess, so a drop with an invalid size only sets a
        ' status message.
        mainProcess()
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim Browser As New FolderBrowserDialog()

        ' 説明文を設定する
        'ダイアログの説明(Descriptionプロパティ)の設定
        Browser.Description = "画像ファイルが置かれているフォルダを指定してください。" & vbCrLf & _
            "(フォルダ内のすべての画像ファイルが処理の対象になります。)"

        ' トップレベルのフォルダを設定する
        Browser.RootFolder = Environment.SpecialFolder.Desktop
        ' デフォルトのディレクトリを設定する(カレントディレクトリは"デスクトップ")
        Browser.SelectedPath = Environment.GetFolderPath( _
                                    Environment.SpecialFolder.DesktopDirectory)
        ' The dialog always opens at the desktop, not at the folder currently in txtFolder.
        Browser.ShowNewFolderButton = False

        ' The choice is written to the ini at once, as well as again when the form closes.
        If Browser.ShowDialog(Me) = DialogResult.OK Then
            txtFolder.Text = Browser.SelectedPath
            ' Moving the caret to the end keeps the tail of a long path visible.
            txtFolder.SelectionStart = txtFolder.Text.Length()

            ' 設定ファイルへの選択フォルダ書込み
            PrivateProfileString.PutIni(Me.ProductName, "Folder", txtFolder.Text, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If

        Browser = Nothing
    End Sub

    Private Sub cmdExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExec.Click
        ' Only the folder is checked here; sizes are validated after the listing, inside
        ' mainProcess.
        If Directory.Exists(txtFolder.Text) = False Then
            sbrStatus.Text = "指定されたフォルダが存在しません。"
            Exit Sub
        End If

        If chkSubFolder.Checked = True Then
            ' "*.*" lists every file, and non-images are weeded out later when Image.FromFile
            ' fails. Outputs from an earlier run sit in the same folders, so they are listed too.
            strFileList = Directory.GetFiles(txtFolder.Text, "*.*", SearchOption.AllDirectories)
        Else
            strFileList = Directory.GetFiles(txtFolder.Text, "*.*", SearchOption.TopDirectoryOnly)
        End If

        mainProcess()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the checked option in a fixed order. At the first bad field it shows a status
    ''' message, focuses that field and returns before touching any file.
    ''' </summary>
    Private Sub mainProcess()
        ' These are reset so values from a previous run cannot leak into a run with a different
        ' option.
        intWidth = 0
        intHeight = 0
        intZoom = 0

        If optResize1.Checked = True Then
            ' Input is trimmed, then must be non-empty, numeric and above 0. CInt rounds, so
            ' "12.5" becomes 12 and "0.4" becomes 0, which is rejected.
            strNumeric = Trim(txtWidth1.Text)
            If strNumeric = String.Empty Then
                sbrStatus.Text = "幅を指定してください"
                txtWidth1.Focus()
                Exit Sub
            End If
            If IsNumeric(strNumeric) Then
                intNumeric = CInt(strNumeric)
                If intNumeric > 0 Then
                    intWidth = intNumeric
                Else
                    sbrStatus.Text = "幅は1以上の数字を指定してください"
                    txtWidth1.Focus()
                    Exit Sub
                End If
            Else
                sbrStatus.Text = "幅は数字を指定してください"
                txtWidth1.Focus()
                Exit Sub
            End If
        End If

        If optResize2.Checked = True Then
            strNumeric = Trim(txtHeight2.Text)
            If strNumeric = String.Empty Then
                sbrStatus.Text = "高さを指定してください"
                txtHeight2.Focus()
                Exit Sub
            End If
            If IsNumeric(strNumeric) Then
                intNumeric = CInt(strNumeric)
                If intNumeric > 0 Then
                    intHeight = intNumeric
                Else
                    sbrStatus.Text = "高さは1以上の数字を指定してください"
                    txtHeight2.Focus()
                    Exit Sub
                End If
            Else
                sbrStatus.Text = "高さは数字を指定してください"
                txtHeight2.Focus()
                Exit Sub
            End If
        End If

        ' Option 3 needs both fields. Height is checked only after width passes, so focus lands on
        ' the first bad one.
        If optResize3.Checked = True Then
            strNumeric = Trim(txtWidth3.Text)
            If strNumeric = String.Empty Then
                sbrStatus.Text = "幅を指定してください"
                txtWidth3.Focus()
                Exit Sub
            End If
            If IsNumeric(strNumeric) Then
                intNumeric = CInt(strNumeric)
                If intNumeric > 0 Then
                    intWidth = intNumeric
                    strNumeric = Trim(txtHeight3.Text)
                    If strNumeric = String.Empty Then
                        sbrStatus.Text = "高さを指定してください"
                        txtHeight3.Focus()
                        Exit Sub
                    End If
                    If IsNumeric(strNumeric) Then
                        intNumeric = CInt(strNumeric)
                        If intNumeric > 0 Then
                            intHeight = intNumeric
                        Else
                            sbrStatus.Text = "高さは1以上の数字を指定してください"
                            txtHeight3.Focus()
                            Exit Sub
                        End If
                    Else
                        sbrStatus.Text = "高さは数字を指定してください"
                        txtHeight3.Focus()
                        Exit Sub
                    End If
                Else
                    sbrStatus.Text = "幅は1以上の数字を指定してください"
                    txtWidth3.Focus()
                    Exit Sub
                End If
            Else
                sbrStatus.Text = "幅は数字を指定してください"
                txtWidth3.Focus()
                Exit Sub
            End If
        End If

        If optResize4.Checked = True Then
            strNumeric = Trim(txtZoom4.Text)
            If strNumeric = String.Empty Then
                sbrStatus.Text = "拡大・縮小率を指定してください"
                txtZoom4.Focus()
                Exit Sub
            End If
            If IsNumeric(strNumeric) Then
                intNumeric = CInt(strNumeric)
                ' The percentage must lie from 1 to 400; for example, 50 halves each side.
                If intNumeric > 0 And intNumeric <= 400 Then
                    intZoom = intNumeric
                Else
                    sbrStatus.Text = "拡大・縮小率は1以上400以下の数字を指定してください"
                    txtZoom4.Focus()
                    Exit Sub
                End If
            Else
                sbrStatus.Text = "拡大・縮小率は数字を指定してください"
                txtZoom4.Focus()
                Exit Sub
            End If
        End If

        ' All three are still 0 only when none of the four options was checked.
        If intWidth = 0 And intHeight = 0 And intZoom = 0 Then
            sbrStatus.Text = "拡大・縮小の方法を指定してください"
            Exit Sub
        End If


        ' The count is UBound plus 1. An empty folder gives UBound -1, which shows "0/0" and skips
        ' the loop.
        sbrFileCount.Text = "0/" & UBound(strFileList) + 1

        Dim bmpWork As Image
        ' Shows the wait cursor and disables inputs for the batch. Buttons are not among the
        ' disabled control types.
        FORM_CONTROL(False)
        ' 処理
        For intLoop As Integer = 0 To UBound(strFileList)
            sbrFileCount.Text = CStr(intLoop + 1) & "/" & UBound(strFileList) + 1

            If File.Exists(strFileList(intLoop)) Then
                Try
                    ' GDI+ reports a file it cannot decode as OutOfMemoryException, so such files
                    ' are skipped as non-images.
                    bmpWork = Image.FromFile(strFileList(intLoop))
                Catch ex As OutOfMemoryException
                    Continue For
                End Try

                ' These codes follow the combo order, so 0 means an unrecognised format and the
                ' file is skipped.
                Dim intFormat As Integer = 0

                If bmpWork.RawFormat.Equals(ImageFormat.Bmp) Then
                    intFormat = 1
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Gif) Then
                    intFormat = 2
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Jpeg) Then
                    intFormat = 3
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Png) Then
                    intFormat = 4
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Exif) Then
                    intFormat = 5
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Tiff) Then
                    intFormat = 6
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Icon) Then
                    intFormat = 7
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Emf) Then
                    intFormat = 8
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.Wmf) Then
                    intFormat = 9
                ElseIf bmpWork.RawFormat.Equals(ImageFormat.MemoryBmp) Then
                    intFormat = 10
                End If

                ' Image.FromFile keeps the file locked until disposal, so the image is released
                ' before fileProcess reopens the same path.
                bmpWork.Dispose()
                bmpWork = Nothing

                If intFormat <> 0 Then
                    fileProcess(strFileList(intLoop), intFormat, cbxFormat.SelectedIndex)
                End If
            End If
        Next
        FORM_CONTROL(True)
    End Sub

    ''' <summary>
    ''' Reads one image, draws a scaled preview into PictureBox1, computes the output size from
    ''' intWidth, intHeight and intZoom, and saves to the source folder as name, size suffix and
    ''' extension. A format code of 0 never reaches here.
    ''' </summary>
    Private Sub fileProcess(ByVal strInputFile As String, ByVal intInputFormat As Integer, ByVal intSelectedIndex As Integer)
        Dim strDirectory As String
        Dim strNameOnly As String
        Dim strExtension As String

        Dim bmpSource As Bitmap
        Dim bmpResize As Bitmap
        Dim bmpLayerDraw As Bitmap

        Dim intZoomWidth As Integer
        Dim intZoomHeight As Integer
        Dim intDrawWidth As Integer
        Dim intDrawHeight As Integer
        Dim intResizeWidth As Integer
        Dim intResizeHeight As Integer

        Dim dblWidthRatio As Double
        Dim dblHeightRatio As Double

        Dim graOutput As Graphics

        strDirectory = Path.GetDirectoryName(strInputFile)
        strNameOnly = Path.GetFileNameWithoutExtension(strInputFile)
        strExtension = Path.GetExtension(strInputFile)

        ' The preview canvas is the box's size, and the image is drawn at its top-left corner. Any
        ' area it does not cover stays transparent.
        bmpLayerDraw = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        graOutput = Graphics.FromImage(bmpLayerDraw)

        bmpSource = New Bitmap(strInputFile)

        intZoomWidth = bmpSource.Width
        intZoomHeight = bmpSource.Height

        ' The width ratio is tried first and the height ratio used if that overflows. For a
        ' 200x150 box, an 800x400 image gives 0.25 and fits as 200x100. A 400x800 image gives 0.5,
        ' or 200x400, which is too tall, so 0.1875 gives 75x150.
        dblWidthRatio = PictureBox1.Width / intZoomWidth
        dblHeightRatio = PictureBox1.Height / intZoomHeight

        ' Sizes are truncated before comparing, so a fractional result never rounds up past the
        ' box edge.
        If Math.Truncate(intZoomWidth * dblWidthRatio) <= PictureBox1.Width And _
            Math.Truncate(intZoomHeight * dblWidthRatio) <= PictureBox1.Height Then
            intDrawWidth = CInt(Math.Truncate(intZoomWidth * dblWidthRatio))
            intDrawHeight = CInt(Math.Truncate(intZoomHeight * dblWidthRatio))
        Else
            intDrawWidth = CInt(Math.Truncate(intZoomWidth * dblHeightRatio))
            intDrawHeight = CInt(Math.Truncate(intZoomHeight * dblHeightRatio))
        End If

        ' 最近傍補間法によってコピーする
        graOutput.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
        graOutput.DrawImage(bmpSource, 0, 0, intDrawWidth, intDrawHeight)
        ' bmpLayerDraw is not disposed because PictureBox1 now displays it; the preview it replaces
        ' is disposed.
        If Not PictureBox1.Image Is Nothing Then
            PictureBox1.Image.Dispose()
        End If
        PictureBox1.Image = bmpLayerDraw

        graOutput.Dispose()
        graOutput = Nothing

        Dim strOutputFile As String
        Dim strResizedAppend As String

        ' intWidth and intHeight together give an exact size with a "_800x600" style suffix. Width
        ' alone gives "_W800", height alone "_H600", and neither means zoom.
        If intWidth <> 0 Then
            intResizeWidth = intWidth

            If intHeight <> 0 Then
                intResizeHeight = intHeight

                strResizedAppend = "_" & CStr(intWidth) & "x" & CStr(intHeight)
            Else
                strResizedAppend = "_W" & CStr(intWidth)

                ' Keeps the aspect ratio. For example, 1600x1200 at width 800 gives 1200*800/1600
                ' = 600. CInt rounds the quotient, and a size that rounds to 0 becomes 1.
                intResizeHeight = Math.Max(1, CInt((intZoomHeight * intWidth) / intZoomWidth))
            End If
        Else
            If intHeight <> 0 Then
                intResizeHeight = intHeight

                strResizedAppend = "_H" & CStr(intHeight)

                ' Mirrors the width-only case: 1600x1200 at height 600 gives 1600*600/1200 = 800.
                intResizeWidth = Math.Max(1, CInt((intZoomWidth * intHeight) / intZoomHeight))
            Else
                ' At 50% a 1600x1200 image becomes 800x600. A width of 1601 gives 800.5, which
                ' CInt rounds to the even 800.
                intResizeWidth = Math.Max(1, CInt((intZoomWidth * intZoom) / 100))
                intResizeHeight = Math.Max(1, CInt((intZoomHeight * intZoom) / 100))

                strResizedAppend = "_" & CStr(intZoom) & "%"
            End If
        End If

        ' Scales the whole source image into the target size, which ignores the aspect ratio when
        ' both sides were given.
        bmpResize = New Bitmap(bmpSource, intResizeWidth, intResizeHeight)

        ' The suffix is appended before the extension, so it never replaces part of the original
        ' name.
        strOutputFile = Path.Combine(strDirectory, strNameOnly & strResizedAppend)

        ' Index 0 reuses the source extension and the detected input format. GDI+ has encoders
        ' only for BMP, GIF, JPEG, PNG and TIFF, so Exif is written as JPEG, a memory bitmap as
        ' BMP, an icon by SaveIcon, and a metafile not at all.
        If intSelectedIndex = 0 Then
            ' photo.jpg resized to width 800 becomes photo_W800.jpg in the same folder.
            strOutputFile = strOutputFile & strExtension

            Select Case intInputFormat
                Case 1
                    bmpResize.Save(strOutputFile, ImageFormat.Bmp)
                Case 2
                    bmpResize.Save(strOutputFile, ImageFormat.Gif)
                Case 3
                    bmpResize.Save(strOutputFile, ImageFormat.Jpeg)
                Case 4
                    bmpResize.Save(strOutputFile, ImageFormat.Png)
                Case 5
                    bmpResize.Save(strOutputFile, ImageFormat.Jpeg)
                Case 6
                    bmpResize.Save(strOutputFile, ImageFormat.Tiff)
                Case 7
                    SaveIcon(bmpResize, strOutputFile)
                ' For metafiles only a status message is set; no file is written and the batch
                ' goes on.
                Case 8, 9
                    sbrStatus.Text = "メタファイル形式では保存できません"
                Case 10
                    bmpResize.Save(strOutputFile, ImageFormat.Bmp)
            End Select

            ' Skips the chosen-format branch but still reaches the shared disposal below.
            GoTo Terminater
        End If

        ' For example, index 4 gives ".png", so photo.jpg at 50% becomes photo_50%.png.
        strOutputFile = strOutputFile & FORMAT_EXTENSION(intSelectedIndex)

        Select Case intSelectedIndex
            Case 1
                bmpResize.Save(strOutputFile, ImageFormat.Bmp)
            Case 2
                bmpResize.Save(strOutputFile, ImageFormat.Gif)
            Case 3
                bmpResize.Save(strOutputFile, ImageFormat.Jpeg)
            Case 4
                bmpResize.Save(strOutputFile, ImageFormat.Png)
            Case 5
                bmpResize.Save(strOutputFile, ImageFormat.Jpeg)
            Case 6
                bmpResize.Save(strOutputFile, ImageFormat.Tiff)
            Case 7
                SaveIcon(bmpResize, strOutputFile)
            Case 8, 9
                sbrStatus.Text = "メタファイル形式では保存できません"
            Case 10
                bmpResize.Save(strOutputFile, ImageFormat.Bmp)
        End Select

Terminater:
        ' Every path reaches here, so both working bitmaps are released per file. The preview
        ' bitmap stays alive because PictureBox1 holds it.
        bmpSource.Dispose()
        bmpResize.Dispose()

        bmpSource = Nothing
        bmpResize = Nothing

    End Sub

    ''' <summary>
    ''' Writes an icon file that holds the one image as PNG data: the 6-byte header, one 16-byte
    ''' entry and the PNG. An entry stores a width or height of 256 or more as 0.
    ''' </summary>
    Private Sub SaveIcon(ByVal bmpIcon As Bitmap, ByVal strIconFile As String)
        Dim stmPng As New MemoryStream

        ' The PNG is encoded into memory first so its byte length is known before the header is
        ' written.
        bmpIcon.Save(stmPng, ImageFormat.Png)

        Using bwIcon As New BinaryWriter(File.Create(strIconFile))
            ' Reserved, type 1 (icon), one image.
            bwIcon.Write(New Byte() {0, 0, 1, 0, 1, 0})
            ' CByte keeps only widths under 256, so a 300-pixel width is written as 0.
            bwIcon.Write(CByte(If(bmpIcon.Width < 256, bmpIcon.Width, 0)))
            bwIcon.Write(CByte(If(bmpIcon.Height < 256, bmpIcon.Height, 0)))
            ' No palette, reserved, 1 plane, 32 bits per pixel.
            bwIcon.Write(New Byte() {0, 0, 1, 0, 32, 0})
            ' BinaryWriter writes an Integer as four little-endian bytes, giving the data size
            ' field.
            bwIcon.Write(CInt(stmPng.Length))
            ' The image data starts after the 6-byte header and the 16-byte entry, so its offset
            ' is 6 + 16 = 22.
            bwIcon.Write(22)
            bwIcon.Write(stmPng.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Picking an option moves focus to its first field, and the GotFocus handlers then select all
    ''' of its text.
    ''' </summary>
    Private Sub optResize1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optResize1.CheckedChanged
        txtWidth1.Focus()
    End Sub

    Private Sub optResize2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optResize2.CheckedChanged
        txtHeight2.Focus()
    End Sub

    Private Sub optResize3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optResize3.CheckedChanged
        txtWidth3.Focus()
    End Sub

    Private Sub optResize4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optResize4.CheckedChanged
        txtZoom4.Focus()
    End Sub

    ''' <summary>
    ''' Selecting all on focus means typing replaces the stored value rather than appending to it.
    ''' </summary>
    Private Sub txtWidth1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth1.GotFocus
        txtWidth1.SelectAll()
    End Sub

    Private Sub txtHeight2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight2.GotFocus
        txtHeight2.SelectAll()
    End Sub

    Private Sub txtWidth3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth3.GotFocus
        txtWidth3.SelectAll()
    End Sub

    Private Sub txtHeight3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight3.GotFocus
        txtHeight3.SelectAll()
    End Sub

    Private Sub txtZoom4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZoom4.GotFocus
        txtZoom4.SelectAll()
    End Sub

    ''' <summary>
    ''' True restores the default cursor and enables inputs; False shows the wait cursor and
    ''' disables them.
    ''' </summary>
    Private Sub FORM_CONTROL(ByVal blnEnable As Boolean)
        If blnEnable = True Then
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.WaitCursor
        End If

        Dim myctl As Control   'オブジェクト変数の宣言

        ' Only direct children of the form are visited, so controls inside a container are left as
        ' they are.
        For Each myctl In Controls
            Select Case True
                Case TypeOf myctl Is Label
                    myctl.Enabled = blnEnable
                Case TypeOf myctl Is RadioButton
                    myctl.Enabled = blnEnable
                Case TypeOf myctl Is ComboBox
                    myctl.Enabled = blnEnable
                Case TypeOf myctl Is TextBox
                    myctl.Enabled = blnEnable
            End Select
        Next
    End Sub
End Class
