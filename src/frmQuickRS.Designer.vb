<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuickRS
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuickRS))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.sbrStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbrFileCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.cbxFormat = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.optResize1 = New System.Windows.Forms.RadioButton
        Me.txtWidth1 = New System.Windows.Forms.TextBox
        Me.optResize2 = New System.Windows.Forms.RadioButton
        Me.txtHeight2 = New System.Windows.Forms.TextBox
        Me.optResize3 = New System.Windows.Forms.RadioButton
        Me.txtWidth3 = New System.Windows.Forms.TextBox
        Me.txtHeight3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.optResize4 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtZoom4 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdExec = New System.Windows.Forms.Button
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.lblFolderCaption = New System.Windows.Forms.Label
        Me.cmdFind = New System.Windows.Forms.Button
        Me.chkSubFolder = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(270, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(464, 261)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbrStatus, Me.sbrFileCount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 353)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(746, 23)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sbrStatus
        '
        Me.sbrStatus.Name = "sbrStatus"
        Me.sbrStatus.Size = New System.Drawing.Size(595, 18)
        Me.sbrStatus.Spring = True
        Me.sbrStatus.Text = "ToolStripStatusLabel1"
        Me.sbrStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbrFileCount
        '
        Me.sbrFileCount.Name = "sbrFileCount"
        Me.sbrFileCount.Size = New System.Drawing.Size(136, 18)
        Me.sbrFileCount.Text = "ToolStripStatusLabel1"
        '
        'cbxFormat
        '
        Me.cbxFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFormat.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbxFormat.FormattingEnabled = True
        Me.cbxFormat.Location = New System.Drawing.Point(14, 32)
        Me.cbxFormat.Name = "cbxFormat"
        Me.cbxFormat.Size = New System.Drawing.Size(240, 24)
        Me.cbxFormat.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "フォーマット(&M)"
        '
        'optResize1
        '
        Me.optResize1.AutoSize = True
        Me.optResize1.Location = New System.Drawing.Point(12, 72)
        Me.optResize1.Name = "optResize1"
        Me.optResize1.Size = New System.Drawing.Size(104, 16)
        Me.optResize1.TabIndex = 2
        Me.optResize1.TabStop = True
        Me.optResize1.Text = "幅を固定する(&W)"
        Me.optResize1.UseVisualStyleBackColor = True
        '
        'txtWidth1
        '
        Me.txtWidth1.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWidth1.Location = New System.Drawing.Point(30, 94)
        Me.txtWidth1.MaxLength = 15
        Me.txtWidth1.Name = "txtWidth1"
        Me.txtWidth1.Size = New System.Drawing.Size(61, 28)
        Me.txtWidth1.TabIndex = 3
        Me.txtWidth1.Text = "1234"
        Me.txtWidth1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optResize2
        '
        Me.optResize2.AutoSize = True
        Me.optResize2.Location = New System.Drawing.Point(12, 128)
        Me.optResize2.Name = "optResize2"
        Me.optResize2.Size = New System.Drawing.Size(111, 16)
        Me.optResize2.TabIndex = 5
        Me.optResize2.TabStop = True
        Me.optResize2.Text = "高さを固定する(&H)"
        Me.optResize2.UseVisualStyleBackColor = True
        '
        'txtHeight2
        '
        Me.txtHeight2.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHeight2.Location = New System.Drawing.Point(30, 150)
        Me.txtHeight2.MaxLength = 15
        Me.txtHeight2.Name = "txtHeight2"
        Me.txtHeight2.Size = New System.Drawing.Size(61, 28)
        Me.txtHeight2.TabIndex = 6
        Me.txtHeight2.Text = "1234"
        Me.txtHeight2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optResize3
        '
        Me.optResize3.AutoSize = True
        Me.optResize3.Location = New System.Drawing.Point(12, 184)
        Me.optResize3.Name = "optResize3"
        Me.optResize3.Size = New System.Drawing.Size(128, 16)
        Me.optResize3.TabIndex = 8
        Me.optResize3.TabStop = True
        Me.optResize3.Text = "幅・高さを固定する(&S)"
        Me.optResize3.UseVisualStyleBackColor = True
        '
        'txtWidth3
        '
        Me.txtWidth3.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWidth3.Location = New System.Drawing.Point(30, 206)
        Me.txtWidth3.MaxLength = 15
        Me.txtWidth3.Name = "txtWidth3"
        Me.txtWidth3.Size = New System.Drawing.Size(61, 28)
        Me.txtWidth3.TabIndex = 9
        Me.txtWidth3.Text = "1234"
        Me.txtWidth3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHeight3
        '
        Me.txtHeight3.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHeight3.Location = New System.Drawing.Point(120, 206)
        Me.txtHeight3.MaxLength = 15
        Me.txtHeight3.Name = "txtHeight3"
        Me.txtHeight3.Size = New System.Drawing.Size(61, 28)
        Me.txtHeight3.TabIndex = 11
        Me.txtHeight3.Text = "1234"
        Me.txtHeight3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(97, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "×"
        '
        'optResize4
        '
        Me.optResize4.AutoSize = True
        Me.optResize4.Location = New System.Drawing.Point(12, 240)
        Me.optResize4.Name = "optResize4"
        Me.optResize4.Size = New System.Drawing.Size(156, 16)
        Me.optResize4.TabIndex = 13
        Me.optResize4.TabStop = True
        Me.optResize4.Text = "拡大・縮小率を指定する(&P)"
        Me.optResize4.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(97, 273)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "％"
        '
        'txtZoom4
        '
        Me.txtZoom4.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtZoom4.Location = New System.Drawing.Point(30, 262)
        Me.txtZoom4.MaxLength = 15
        Me.txtZoom4.Name = "txtZoom4"
        Me.txtZoom4.Size = New System.Drawing.Size(61, 28)
        Me.txtZoom4.TabIndex = 14
        Me.txtZoom4.Text = "1234"
        Me.txtZoom4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(97, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ピクセル"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(97, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "ピクセル"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(187, 217)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "ピクセル"
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(139, 312)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(115, 25)
        Me.cmdExit.TabIndex = 21
        Me.cmdExit.Text = "閉じる [Alt]+[F4]"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdExec
        '
        Me.cmdExec.Location = New System.Drawing.Point(14, 312)
        Me.cmdExec.Name = "cmdExec"
        Me.cmdExec.Size = New System.Drawing.Size(115, 25)
        Me.cmdExec.TabIndex = 20
        Me.cmdExec.Text = "実行 [F5]"
        Me.cmdExec.UseVisualStyleBackColor = True
        '
        'txtFolder
        '
        Me.txtFolder.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFolder.Location = New System.Drawing.Point(335, 289)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.Size = New System.Drawing.Size(399, 23)
        Me.txtFolder.TabIndex = 17
        Me.txtFolder.Text = "WWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWWW"
        '
        'lblFolderCaption
        '
        Me.lblFolderCaption.Location = New System.Drawing.Point(268, 293)
        Me.lblFolderCaption.Name = "lblFolderCaption"
        Me.lblFolderCaption.Size = New System.Drawing.Size(61, 14)
        Me.lblFolderCaption.TabIndex = 16
        Me.lblFolderCaption.Text = "フォルダ (&D)"
        Me.lblFolderCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdFind
        '
        Me.cmdFind.Location = New System.Drawing.Point(674, 312)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(60, 25)
        Me.cmdFind.TabIndex = 19
        Me.cmdFind.Text = "探索 (&S)"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'chkSubFolder
        '
        Me.chkSubFolder.AutoSize = True
        Me.chkSubFolder.Location = New System.Drawing.Point(345, 317)
        Me.chkSubFolder.Name = "chkSubFolder"
        Me.chkSubFolder.Size = New System.Drawing.Size(159, 16)
        Me.chkSubFolder.TabIndex = 18
        Me.chkSubFolder.Text = "サブフォルダも対象にする (&B)"
        Me.chkSubFolder.UseVisualStyleBackColor = True
        '
        'frmQuickRS
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 376)
        Me.Controls.Add(Me.chkSubFolder)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdExec)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.lblFolderCaption)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtZoom4)
        Me.Controls.Add(Me.optResize4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHeight3)
        Me.Controls.Add(Me.txtWidth3)
        Me.Controls.Add(Me.optResize3)
        Me.Controls.Add(Me.txtHeight2)
        Me.Controls.Add(Me.optResize2)
        Me.Controls.Add(Me.txtWidth1)
        Me.Controls.Add(Me.optResize1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxFormat)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmQuickRS"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Quick Resize"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sbrStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cbxFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optResize1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtWidth1 As System.Windows.Forms.TextBox
    Friend WithEvents optResize2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtHeight2 As System.Windows.Forms.TextBox
    Friend WithEvents optResize3 As System.Windows.Forms.RadioButton
    Friend WithEvents txtWidth3 As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optResize4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtZoom4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents sbrFileCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdExec As System.Windows.Forms.Button
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblFolderCaption As System.Windows.Forms.Label
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents chkSubFolder As System.Windows.Forms.CheckBox

End Class
