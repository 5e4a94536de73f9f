' The forms share one display and one settings file, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' frmQuickRS with the key and drop events raised as Windows Forms raises them.
''' </summary>
Friend Class TestForm
    Inherits frmQuickRS

    ''' <summary>
    ''' Calls the protected OnKeyDown directly, which raises the form's KeyDown event, so shortcut
    ''' keys are handled without a real keyboard or focus.
    ''' </summary>
    Friend Sub PressKey(ByVal key As Keys)
        OnKeyDown(New KeyEventArgs(key))
    End Sub

    Friend Sub DropFiles(ByVal strFiles() As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, strFiles), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        ' Enter comes before drop on the same event args, as in a real drag, so whatever the enter
        ' handler sets is still there for the drop handler.
        OnDragEnter(e)
        OnDragDrop(e)
    End Sub
End Class

Public Class FormTests

    <Fact>
    Public Sub StartShowsMainWindowWithFormatsAndRules()
        Dim app As New QuickRS.My.MyApplication()
        ' OnCreateMainForm and MainForm are non-public members of the generated application class,
        ' so reflection builds the form named by the project's startup settings rather than one
        ' made here.
        app.GetType().GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, Nothing)
        Dim frm As frmQuickRS = app.GetType().GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
        frm.Show()
        Try
            Assert.Equal("Quick Resize", frm.Text)
            Assert.NotNull(frm.Icon)
            Assert.Equal(11, frm.cbxFormat.Items.Count)
            Assert.InRange(frm.cbxFormat.SelectedIndex, 0, 10)
            Assert.Equal(1, {frm.optResize1, frm.optResize2, frm.optResize3, frm.optResize4}.Count(Function(opt) opt.Checked))
            Assert.Equal("[F1] バージョン情報", frm.sbrStatus.Text)
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub F1ShowsAboutBoxWithLogoAndVersion()
        Dim frm As New TestForm
        frm.Show()
        Dim blnLogo As Boolean
        Dim strVersion As String = Nothing
        ' F1 is expected to show the about box modally, so PressKey returns only once it closes;
        ' this timer keeps ticking in that dialog's message loop, reads the box and clicks OK.
        Dim tmrClose As New Timer With {.Interval = 200}
        AddHandler tmrClose.Tick, Sub()
                                      For Each frmOpen As Form In Application.OpenForms
                                          If TypeOf frmOpen Is frmAbout Then
                                              ' Stopped first so a later tick cannot find the
                                              ' closing box again.
                                              tmrClose.Stop()
                                              blnLogo = CType(frmOpen, frmAbout).LogoPictureBox.Image IsNot Nothing
                                              strVersion = CType(frmOpen, frmAbout).LabelVersion.Text
                                              CType(frmOpen, frmAbout).OKButton.PerformClick()
                                              Exit For
                                          End If
                                      Next
                                  End Sub
        tmrClose.Start()
        frm.PressKey(Keys.F1)
        tmrClose.Dispose()
        Assert.True(blnLogo)
        Assert.Contains(GetType(frmAbout).Assembly.GetName().Version.ToString(), strVersion)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is frmAbout)
        frm.Dispose()
    End Sub
End Class
