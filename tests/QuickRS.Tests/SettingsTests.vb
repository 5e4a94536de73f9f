''' <summary>
''' Checks the INI helper and the form's settings round trip. The first test writes several keys to
''' a fresh file and reads them back, checking case-insensitive matching and the exact lines left
''' behind. The second sets every control, closes the form so it saves, copies the saved keys to the
''' file the next form's Load reads, and checks a new form shows the same values.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub PutIniThenGetIniKeepsOtherKeysAndSections()
        ' A new GUID name means the file does not exist yet, so the first GetIni returns its
        ' default.
        Dim strFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".ini")
        Try
            Assert.Equal("none", PrivateProfileString.GetIni("A", "x", "none", strFile))
            PrivateProfileString.PutIni("A", "x", "1", strFile)
            PrivateProfileString.PutIni("B", "x", "2", strFile)
            PrivateProfileString.PutIni("A", "y", "3", strFile)
            ' Traced lines: after A/x and B/x the file is [A], x=1, [B], x=2; A/y goes before [B];
            ' then a/X matches A and x and replaces x=1 with X=4, keeping the caller's casing.
            PrivateProfileString.PutIni("a", "X", "4", strFile)
            Assert.Equal("4", PrivateProfileString.GetIni("A", "x", "none", strFile))
            Assert.Equal("2", PrivateProfileString.GetIni("b", "X", "none", strFile))
            Assert.Equal("3", PrivateProfileString.GetIni("A", "y", "none", strFile))
            Assert.Equal("none", PrivateProfileString.GetIni("B", "y", "none", strFile))
            Assert.Equal({"[A]", "X=4", "y=3", "[B]", "x=2"}, File.ReadAllLines(strFile))
        Finally
            File.Delete(strFile)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSavedOnCloseComeBackWhenOpenedAgain()
        Dim frm As New frmQuickRS
        frm.Show()
        Dim strProduct As String = frm.ProductName
        frm.cbxFormat.SelectedIndex = 4
        frm.optResize3.Checked = True
        frm.txtWidth1.Text = "11"
        frm.txtHeight2.Text = "22"
        frm.txtWidth3.Text = "640"
        frm.txtHeight3.Text = "480"
        frm.txtZoom4.Text = "55"
        frm.txtFolder.Text = Path.GetTempPath()
        frm.chkSubFolder.Checked = True
        ' The file sits one folder above the local app data path, named after the product;
        ' deleting it first means only Close can have written it.
        Dim strSaved As String = Application.LocalUserAppDataPath & "\..\" & strProduct & ".ini"
        File.Delete(strSaved)
        frm.Close()

        ' Close writes under the form's product name and Load reads under the host's (the same
        ' name in the program itself), so the saved keys are handed over to where Load looks.
        Dim strLoaded As String = Application.LocalUserAppDataPath & "\..\" & Application.ProductName & ".ini"
        For Each strKey As String In {"FORMAT", "RESIZE", "WIDTH_1", "HEIGHT_2", "WIDTH_3", "HEIGHT_3", "ZOOM_4", "Folder", "SubFolder"}
            ' Each key is read from the saved file with Nothing as default and written under the
            ' host's section in the loaded file.
            PrivateProfileString.PutIni(Application.ProductName, strKey, PrivateProfileString.GetIni(strProduct, strKey, Nothing, strSaved), strLoaded)
        Next

        ' A fresh form whose Load reads the copied settings back into every control.
        frm = New frmQuickRS
        frm.Show()
        Try
            Assert.Equal(4, frm.cbxFormat.SelectedIndex)
            Assert.True(frm.optResize3.Checked)
            Assert.Equal({"11", "22", "640", "480", "55"}, {frm.txtWidth1.Text, frm.txtHeight2.Text, frm.txtWidth3.Text, frm.txtHeight3.Text, frm.txtZoom4.Text})
            Assert.Equal(Path.GetTempPath(), frm.txtFolder.Text)
            Assert.True(frm.chkSubFolder.Checked)
        Finally
            frm.Dispose()
        End Try
    End Sub
End Class
