<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCHGHEX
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCHGHEX))
        Me.txtShiftJisVert = New System.Windows.Forms.TextBox
        Me.txtString = New System.Windows.Forms.TextBox
        Me.txtEbcdicData = New System.Windows.Forms.TextBox
        Me.txtEbcdicVert = New System.Windows.Forms.TextBox
        Me.lblString = New System.Windows.Forms.Label
        Me.lblShiftJisData = New System.Windows.Forms.Label
        Me.lblEbcdicData = New System.Windows.Forms.Label
        Me.lblUtf8 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtJis = New System.Windows.Forms.RadioButton
        Me.rbtJef = New System.Windows.Forms.RadioButton
        Me.rbtUnicode = New System.Windows.Forms.RadioButton
        Me.rbtUtf8 = New System.Windows.Forms.RadioButton
        Me.rbtEbcdic = New System.Windows.Forms.RadioButton
        Me.rbtShiftJis = New System.Windows.Forms.RadioButton
        Me.rbtString = New System.Windows.Forms.RadioButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.sbrStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbrSurrogate = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbrLength = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdEnter = New System.Windows.Forms.Button
        Me.lblUnicode = New System.Windows.Forms.Label
        Me.txtUnicodeData = New System.Windows.Forms.TextBox
        Me.txtShiftJisData = New System.Windows.Forms.TextBox
        Me.txtUtf8Data = New System.Windows.Forms.TextBox
        Me.chkEbcdicVert = New System.Windows.Forms.CheckBox
        Me.chkShiftjisVert = New System.Windows.Forms.CheckBox
        Me.chkEbcdicData = New System.Windows.Forms.CheckBox
        Me.chkCopyAll = New System.Windows.Forms.CheckBox
        Me.chkUnicodeData = New System.Windows.Forms.CheckBox
        Me.chkUtf8Data = New System.Windows.Forms.CheckBox
        Me.chkShiftjisData = New System.Windows.Forms.CheckBox
        Me.chkString = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdVertPaste = New System.Windows.Forms.Button
        Me.chkJefVert = New System.Windows.Forms.CheckBox
        Me.chkJefData = New System.Windows.Forms.CheckBox
        Me.lblJefData = New System.Windows.Forms.Label
        Me.txtJefData = New System.Windows.Forms.TextBox
        Me.txtJefVert = New System.Windows.Forms.TextBox
        Me.lblJefVert = New System.Windows.Forms.Label
        Me.lblEbcdicVert = New System.Windows.Forms.Label
        Me.lblShiftjisVert = New System.Windows.Forms.Label
        Me.chkJisData = New System.Windows.Forms.CheckBox
        Me.txtJisData = New System.Windows.Forms.TextBox
        Me.lblJisData = New System.Windows.Forms.Label
        Me.lblJisVert = New System.Windows.Forms.Label
        Me.chkJisVert = New System.Windows.Forms.CheckBox
        Me.txtJisVert = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblJjisVert = New System.Windows.Forms.Label
        Me.txtEscape = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkChangeASCII = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdCopyString = New System.Windows.Forms.Button
        Me.cmdCopyShiftJisVert = New System.Windows.Forms.Button
        Me.cmdCopyJisVert = New System.Windows.Forms.Button
        Me.cmdCopyEbcdicVert = New System.Windows.Forms.Button
        Me.cmdCopyJefVert = New System.Windows.Forms.Button
        Me.cmdCopyShiftJisData = New System.Windows.Forms.Button
        Me.cmdCopyJisData = New System.Windows.Forms.Button
        Me.cmdCopyEbcdicData = New System.Windows.Forms.Button
        Me.cmdCopyJefData = New System.Windows.Forms.Button
        Me.cmdCopyUtf8Data = New System.Windows.Forms.Button
        Me.cmdCopyUnicodeData = New System.Windows.Forms.Button
        Me.lblJIS2004 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtShiftJisVert
        '
        Me.txtShiftJisVert.BackColor = System.Drawing.Color.White
        Me.txtShiftJisVert.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShiftJisVert.Location = New System.Drawing.Point(122, 118)
        Me.txtShiftJisVert.Multiline = True
        Me.txtShiftJisVert.Name = "txtShiftJisVert"
        Me.txtShiftJisVert.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtShiftJisVert.Size = New System.Drawing.Size(649, 56)
        Me.txtShiftJisVert.TabIndex = 4
        Me.txtShiftJisVert.TabStop = False
        Me.txtShiftJisVert.Text = resources.GetString("txtShiftJisVert.Text")
        Me.txtShiftJisVert.WordWrap = False
        '
        'txtString
        '
        Me.txtString.BackColor = System.Drawing.Color.White
        Me.txtString.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtString.Location = New System.Drawing.Point(122, 89)
        Me.txtString.Name = "txtString"
        Me.txtString.Size = New System.Drawing.Size(649, 23)
        Me.txtString.TabIndex = 2
        Me.txtString.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'txtEbcdicData
        '
        Me.txtEbcdicData.BackColor = System.Drawing.Color.LightYellow
        Me.txtEbcdicData.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEbcdicData.Location = New System.Drawing.Point(122, 424)
        Me.txtEbcdicData.Name = "txtEbcdicData"
        Me.txtEbcdicData.Size = New System.Drawing.Size(649, 23)
        Me.txtEbcdicData.TabIndex = 16
        Me.txtEbcdicData.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'txtEbcdicVert
        '
        Me.txtEbcdicVert.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEbcdicVert.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEbcdicVert.Location = New System.Drawing.Point(122, 242)
        Me.txtEbcdicVert.Multiline = True
        Me.txtEbcdicVert.Name = "txtEbcdicVert"
        Me.txtEbcdicVert.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtEbcdicVert.Size = New System.Drawing.Size(649, 56)
        Me.txtEbcdicVert.TabIndex = 8
        Me.txtEbcdicVert.Text = resources.GetString("txtEbcdicVert.Text")
        Me.txtEbcdicVert.WordWrap = False
        '
        'lblString
        '
        Me.lblString.Location = New System.Drawing.Point(14, 92)
        Me.lblString.Name = "lblString"
        Me.lblString.Size = New System.Drawing.Size(77, 21)
        Me.lblString.TabIndex = 1
        Me.lblString.Text = "文字列"
        Me.lblString.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblShiftJisData
        '
        Me.lblShiftJisData.Location = New System.Drawing.Point(10, 369)
        Me.lblShiftJisData.Name = "lblShiftJisData"
        Me.lblShiftJisData.Size = New System.Drawing.Size(77, 21)
        Me.lblShiftJisData.TabIndex = 11
        Me.lblShiftJisData.Text = "Shift JIS"
        Me.lblShiftJisData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEbcdicData
        '
        Me.lblEbcdicData.Location = New System.Drawing.Point(10, 427)
        Me.lblEbcdicData.Name = "lblEbcdicData"
        Me.lblEbcdicData.Size = New System.Drawing.Size(77, 21)
        Me.lblEbcdicData.TabIndex = 15
        Me.lblEbcdicData.Text = "EBCDIC"
        Me.lblEbcdicData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUtf8
        '
        Me.lblUtf8.Location = New System.Drawing.Point(10, 485)
        Me.lblUtf8.Name = "lblUtf8"
        Me.lblUtf8.Size = New System.Drawing.Size(77, 21)
        Me.lblUtf8.TabIndex = 19
        Me.lblUtf8.Text = "UTF-8"
        Me.lblUtf8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtJis)
        Me.GroupBox1.Controls.Add(Me.rbtJef)
        Me.GroupBox1.Controls.Add(Me.rbtUnicode)
        Me.GroupBox1.Controls.Add(Me.rbtUtf8)
        Me.GroupBox1.Controls.Add(Me.rbtEbcdic)
        Me.GroupBox1.Controls.Add(Me.rbtShiftJis)
        Me.GroupBox1.Controls.Add(Me.rbtString)
        Me.GroupBox1.Location = New System.Drawing.Point(122, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(649, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "入力(変換元)"
        '
        'rbtJis
        '
        Me.rbtJis.AutoSize = True
        Me.rbtJis.Location = New System.Drawing.Point(218, 18)
        Me.rbtJis.Name = "rbtJis"
        Me.rbtJis.Size = New System.Drawing.Size(58, 16)
        Me.rbtJis.TabIndex = 2
        Me.rbtJis.TabStop = True
        Me.rbtJis.Text = "(&3) JIS"
        Me.rbtJis.UseVisualStyleBackColor = True
        '
        'rbtJef
        '
        Me.rbtJef.AutoSize = True
        Me.rbtJef.Location = New System.Drawing.Point(371, 18)
        Me.rbtJef.Name = "rbtJef"
        Me.rbtJef.Size = New System.Drawing.Size(62, 16)
        Me.rbtJef.TabIndex = 4
        Me.rbtJef.TabStop = True
        Me.rbtJef.Text = "(&5) JEF"
        Me.rbtJef.UseVisualStyleBackColor = True
        '
        'rbtUnicode
        '
        Me.rbtUnicode.AutoSize = True
        Me.rbtUnicode.Location = New System.Drawing.Point(520, 18)
        Me.rbtUnicode.Name = "rbtUnicode"
        Me.rbtUnicode.Size = New System.Drawing.Size(82, 16)
        Me.rbtUnicode.TabIndex = 6
        Me.rbtUnicode.TabStop = True
        Me.rbtUnicode.Text = "(&7) Unicode"
        Me.rbtUnicode.UseVisualStyleBackColor = True
        '
        'rbtUtf8
        '
        Me.rbtUtf8.AutoSize = True
        Me.rbtUtf8.Location = New System.Drawing.Point(439, 18)
        Me.rbtUtf8.Name = "rbtUtf8"
        Me.rbtUtf8.Size = New System.Drawing.Size(75, 16)
        Me.rbtUtf8.TabIndex = 5
        Me.rbtUtf8.TabStop = True
        Me.rbtUtf8.Text = "(&6) UTF-8"
        Me.rbtUtf8.UseVisualStyleBackColor = True
        '
        'rbtEbcdic
        '
        Me.rbtEbcdic.AutoSize = True
        Me.rbtEbcdic.Location = New System.Drawing.Point(282, 18)
        Me.rbtEbcdic.Name = "rbtEbcdic"
        Me.rbtEbcdic.Size = New System.Drawing.Size(83, 16)
        Me.rbtEbcdic.TabIndex = 3
        Me.rbtEbcdic.TabStop = True
        Me.rbtEbcdic.Text = "(&4) EBCDIC"
        Me.rbtEbcdic.UseVisualStyleBackColor = True
        '
        'rbtShiftJis
        '
        Me.rbtShiftJis.AutoSize = True
        Me.rbtShiftJis.Location = New System.Drawing.Point(126, 18)
        Me.rbtShiftJis.Name = "rbtShiftJis"
        Me.rbtShiftJis.Size = New System.Drawing.Size(86, 16)
        Me.rbtShiftJis.TabIndex = 1
        Me.rbtShiftJis.TabStop = True
        Me.rbtShiftJis.Text = "(&2) Shift JIS"
        Me.rbtShiftJis.UseVisualStyleBackColor = True
        '
        'rbtString
        '
        Me.rbtString.AutoSize = True
        Me.rbtString.Location = New System.Drawing.Point(43, 18)
        Me.rbtString.Name = "rbtString"
        Me.rbtString.Size = New System.Drawing.Size(77, 16)
        Me.rbtString.TabIndex = 0
        Me.rbtString.TabStop = True
        Me.rbtString.Text = "(&1) 文字列"
        Me.rbtString.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbrStatus, Me.sbrSurrogate, Me.sbrLength})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 609)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(854, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 55
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sbrStatus
        '
        Me.sbrStatus.Name = "sbrStatus"
        Me.sbrStatus.Size = New System.Drawing.Size(705, 17)
        Me.sbrStatus.Spring = True
        Me.sbrStatus.Text = "sbrStatus"
        Me.sbrStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbrSurrogate
        '
        Me.sbrSurrogate.Name = "sbrSurrogate"
        Me.sbrSurrogate.Size = New System.Drawing.Size(74, 17)
        Me.sbrSurrogate.Text = "sbrSurrogate"
        '
        'sbrLength
        '
        Me.sbrLength.Name = "sbrLength"
        Me.sbrLength.Size = New System.Drawing.Size(60, 17)
        Me.sbrLength.Text = "sbrLength"
        Me.sbrLength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdClear
        '
        Me.cmdClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClear.Location = New System.Drawing.Point(676, 568)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(95, 22)
        Me.cmdClear.TabIndex = 54
        Me.cmdClear.Text = "消去 [Esc]"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdEnter
        '
        Me.cmdEnter.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEnter.Location = New System.Drawing.Point(571, 568)
        Me.cmdEnter.Name = "cmdEnter"
        Me.cmdEnter.Size = New System.Drawing.Size(95, 22)
        Me.cmdEnter.TabIndex = 28
        Me.cmdEnter.Text = "変換 [Enter]"
        Me.cmdEnter.UseVisualStyleBackColor = True
        '
        'lblUnicode
        '
        Me.lblUnicode.Location = New System.Drawing.Point(10, 514)
        Me.lblUnicode.Name = "lblUnicode"
        Me.lblUnicode.Size = New System.Drawing.Size(77, 21)
        Me.lblUnicode.TabIndex = 21
        Me.lblUnicode.Text = "Unicode"
        Me.lblUnicode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUnicodeData
        '
        Me.txtUnicodeData.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUnicodeData.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUnicodeData.Location = New System.Drawing.Point(122, 511)
        Me.txtUnicodeData.Name = "txtUnicodeData"
        Me.txtUnicodeData.Size = New System.Drawing.Size(649, 23)
        Me.txtUnicodeData.TabIndex = 22
        Me.txtUnicodeData.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'txtShiftJisData
        '
        Me.txtShiftJisData.BackColor = System.Drawing.Color.White
        Me.txtShiftJisData.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShiftJisData.Location = New System.Drawing.Point(122, 366)
        Me.txtShiftJisData.Name = "txtShiftJisData"
        Me.txtShiftJisData.Size = New System.Drawing.Size(649, 23)
        Me.txtShiftJisData.TabIndex = 12
        Me.txtShiftJisData.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'txtUtf8Data
        '
        Me.txtUtf8Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUtf8Data.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUtf8Data.Location = New System.Drawing.Point(122, 482)
        Me.txtUtf8Data.Name = "txtUtf8Data"
        Me.txtUtf8Data.Size = New System.Drawing.Size(649, 23)
        Me.txtUtf8Data.TabIndex = 20
        Me.txtUtf8Data.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'chkEbcdicVert
        '
        Me.chkEbcdicVert.AutoSize = True
        Me.chkEbcdicVert.Location = New System.Drawing.Point(102, 249)
        Me.chkEbcdicVert.Name = "chkEbcdicVert"
        Me.chkEbcdicVert.Size = New System.Drawing.Size(15, 14)
        Me.chkEbcdicVert.TabIndex = 44
        Me.chkEbcdicVert.UseVisualStyleBackColor = True
        '
        'chkShiftjisVert
        '
        Me.chkShiftjisVert.AutoSize = True
        Me.chkShiftjisVert.Location = New System.Drawing.Point(102, 125)
        Me.chkShiftjisVert.Name = "chkShiftjisVert"
        Me.chkShiftjisVert.Size = New System.Drawing.Size(15, 14)
        Me.chkShiftjisVert.TabIndex = 42
        Me.chkShiftjisVert.UseVisualStyleBackColor = True
        '
        'chkEbcdicData
        '
        Me.chkEbcdicData.AutoSize = True
        Me.chkEbcdicData.Location = New System.Drawing.Point(102, 431)
        Me.chkEbcdicData.Name = "chkEbcdicData"
        Me.chkEbcdicData.Size = New System.Drawing.Size(15, 14)
        Me.chkEbcdicData.TabIndex = 48
        Me.chkEbcdicData.UseVisualStyleBackColor = True
        '
        'chkCopyAll
        '
        Me.chkCopyAll.AutoSize = True
        Me.chkCopyAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chkCopyAll.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCopyAll.Location = New System.Drawing.Point(49, 550)
        Me.chkCopyAll.Name = "chkCopyAll"
        Me.chkCopyAll.Size = New System.Drawing.Size(67, 16)
        Me.chkCopyAll.TabIndex = 53
        Me.chkCopyAll.Text = "コピー(&C)"
        Me.chkCopyAll.UseVisualStyleBackColor = False
        '
        'chkUnicodeData
        '
        Me.chkUnicodeData.AutoSize = True
        Me.chkUnicodeData.Location = New System.Drawing.Point(102, 518)
        Me.chkUnicodeData.Name = "chkUnicodeData"
        Me.chkUnicodeData.Size = New System.Drawing.Size(15, 14)
        Me.chkUnicodeData.TabIndex = 51
        Me.chkUnicodeData.UseVisualStyleBackColor = True
        '
        'chkUtf8Data
        '
        Me.chkUtf8Data.AutoSize = True
        Me.chkUtf8Data.Location = New System.Drawing.Point(102, 489)
        Me.chkUtf8Data.Name = "chkUtf8Data"
        Me.chkUtf8Data.Size = New System.Drawing.Size(15, 14)
        Me.chkUtf8Data.TabIndex = 50
        Me.chkUtf8Data.UseVisualStyleBackColor = True
        '
        'chkShiftjisData
        '
        Me.chkShiftjisData.AutoSize = True
        Me.chkShiftjisData.Location = New System.Drawing.Point(102, 373)
        Me.chkShiftjisData.Name = "chkShiftjisData"
        Me.chkShiftjisData.Size = New System.Drawing.Size(15, 14)
        Me.chkShiftjisData.TabIndex = 46
        Me.chkShiftjisData.UseVisualStyleBackColor = True
        '
        'chkString
        '
        Me.chkString.AutoSize = True
        Me.chkString.Location = New System.Drawing.Point(102, 92)
        Me.chkString.Name = "chkString"
        Me.chkString.Size = New System.Drawing.Size(15, 14)
        Me.chkString.TabIndex = 41
        Me.chkString.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(97, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 476)
        Me.Label1.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(36, 544)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 28)
        Me.Label2.TabIndex = 52
        '
        'cmdVertPaste
        '
        Me.cmdVertPaste.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdVertPaste.Location = New System.Drawing.Point(571, 540)
        Me.cmdVertPaste.Name = "cmdVertPaste"
        Me.cmdVertPaste.Size = New System.Drawing.Size(200, 22)
        Me.cmdVertPaste.TabIndex = 27
        Me.cmdVertPaste.Text = "16進数縦表示形式を貼り付け(&W)"
        Me.cmdVertPaste.UseVisualStyleBackColor = True
        '
        'chkJefVert
        '
        Me.chkJefVert.AutoSize = True
        Me.chkJefVert.Location = New System.Drawing.Point(102, 311)
        Me.chkJefVert.Name = "chkJefVert"
        Me.chkJefVert.Size = New System.Drawing.Size(15, 14)
        Me.chkJefVert.TabIndex = 45
        Me.chkJefVert.UseVisualStyleBackColor = True
        '
        'chkJefData
        '
        Me.chkJefData.AutoSize = True
        Me.chkJefData.Location = New System.Drawing.Point(102, 460)
        Me.chkJefData.Name = "chkJefData"
        Me.chkJefData.Size = New System.Drawing.Size(15, 14)
        Me.chkJefData.TabIndex = 49
        Me.chkJefData.UseVisualStyleBackColor = True
        '
        'lblJefData
        '
        Me.lblJefData.Location = New System.Drawing.Point(10, 456)
        Me.lblJefData.Name = "lblJefData"
        Me.lblJefData.Size = New System.Drawing.Size(77, 21)
        Me.lblJefData.TabIndex = 17
        Me.lblJefData.Text = "JEF"
        Me.lblJefData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJefData
        '
        Me.txtJefData.BackColor = System.Drawing.Color.LightYellow
        Me.txtJefData.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJefData.Location = New System.Drawing.Point(122, 453)
        Me.txtJefData.Name = "txtJefData"
        Me.txtJefData.Size = New System.Drawing.Size(649, 23)
        Me.txtJefData.TabIndex = 18
        Me.txtJefData.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'txtJefVert
        '
        Me.txtJefVert.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtJefVert.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJefVert.Location = New System.Drawing.Point(122, 304)
        Me.txtJefVert.Multiline = True
        Me.txtJefVert.Name = "txtJefVert"
        Me.txtJefVert.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtJefVert.Size = New System.Drawing.Size(649, 56)
        Me.txtJefVert.TabIndex = 10
        Me.txtJefVert.Text = resources.GetString("txtJefVert.Text")
        Me.txtJefVert.WordWrap = False
        '
        'lblJefVert
        '
        Me.lblJefVert.Location = New System.Drawing.Point(10, 307)
        Me.lblJefVert.Name = "lblJefVert"
        Me.lblJefVert.Size = New System.Drawing.Size(77, 21)
        Me.lblJefVert.TabIndex = 9
        Me.lblJefVert.Text = "JEF"
        Me.lblJefVert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEbcdicVert
        '
        Me.lblEbcdicVert.Location = New System.Drawing.Point(10, 245)
        Me.lblEbcdicVert.Name = "lblEbcdicVert"
        Me.lblEbcdicVert.Size = New System.Drawing.Size(77, 21)
        Me.lblEbcdicVert.TabIndex = 7
        Me.lblEbcdicVert.Text = "EBCDIC"
        Me.lblEbcdicVert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblShiftjisVert
        '
        Me.lblShiftjisVert.Location = New System.Drawing.Point(14, 121)
        Me.lblShiftjisVert.Name = "lblShiftjisVert"
        Me.lblShiftjisVert.Size = New System.Drawing.Size(77, 21)
        Me.lblShiftjisVert.TabIndex = 3
        Me.lblShiftjisVert.Text = "Shift JIS"
        Me.lblShiftjisVert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkJisData
        '
        Me.chkJisData.AutoSize = True
        Me.chkJisData.Location = New System.Drawing.Point(102, 402)
        Me.chkJisData.Name = "chkJisData"
        Me.chkJisData.Size = New System.Drawing.Size(15, 14)
        Me.chkJisData.TabIndex = 47
        Me.chkJisData.UseVisualStyleBackColor = True
        '
        'txtJisData
        '
        Me.txtJisData.BackColor = System.Drawing.Color.White
        Me.txtJisData.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJisData.Location = New System.Drawing.Point(122, 395)
        Me.txtJisData.Name = "txtJisData"
        Me.txtJisData.Size = New System.Drawing.Size(649, 23)
        Me.txtJisData.TabIndex = 14
        Me.txtJisData.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'lblJisData
        '
        Me.lblJisData.Location = New System.Drawing.Point(10, 398)
        Me.lblJisData.Name = "lblJisData"
        Me.lblJisData.Size = New System.Drawing.Size(77, 21)
        Me.lblJisData.TabIndex = 13
        Me.lblJisData.Text = "JIS"
        Me.lblJisData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJisVert
        '
        Me.lblJisVert.Location = New System.Drawing.Point(10, 183)
        Me.lblJisVert.Name = "lblJisVert"
        Me.lblJisVert.Size = New System.Drawing.Size(77, 21)
        Me.lblJisVert.TabIndex = 5
        Me.lblJisVert.Text = "JIS"
        Me.lblJisVert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkJisVert
        '
        Me.chkJisVert.AutoSize = True
        Me.chkJisVert.Location = New System.Drawing.Point(102, 187)
        Me.chkJisVert.Name = "chkJisVert"
        Me.chkJisVert.Size = New System.Drawing.Size(15, 14)
        Me.chkJisVert.TabIndex = 43
        Me.chkJisVert.UseVisualStyleBackColor = True
        '
        'txtJisVert
        '
        Me.txtJisVert.BackColor = System.Drawing.Color.White
        Me.txtJisVert.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJisVert.Location = New System.Drawing.Point(122, 180)
        Me.txtJisVert.Multiline = True
        Me.txtJisVert.Name = "txtJisVert"
        Me.txtJisVert.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtJisVert.Size = New System.Drawing.Size(649, 56)
        Me.txtJisVert.TabIndex = 6
        Me.txtJisVert.TabStop = False
        Me.txtJisVert.Text = resources.GetString("txtJisVert.Text")
        Me.txtJisVert.WordWrap = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 21)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "JIS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJjisVert
        '
        Me.lblJjisVert.Location = New System.Drawing.Point(10, 183)
        Me.lblJjisVert.Name = "lblJjisVert"
        Me.lblJjisVert.Size = New System.Drawing.Size(77, 21)
        Me.lblJjisVert.TabIndex = 5
        Me.lblJjisVert.Text = "JIS"
        Me.lblJjisVert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEscape
        '
        Me.txtEscape.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEscape.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEscape.Location = New System.Drawing.Point(218, 545)
        Me.txtEscape.Name = "txtEscape"
        Me.txtEscape.Size = New System.Drawing.Size(24, 23)
        Me.txtEscape.TabIndex = 25
        Me.txtEscape.Text = "WW"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(139, 550)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 15)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "エスケープ(&E)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkChangeASCII
        '
        Me.chkChangeASCII.AutoSize = True
        Me.chkChangeASCII.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chkChangeASCII.Location = New System.Drawing.Point(267, 550)
        Me.chkChangeASCII.Name = "chkChangeASCII"
        Me.chkChangeASCII.Size = New System.Drawing.Size(171, 16)
        Me.chkChangeASCII.TabIndex = 26
        Me.chkChangeASCII.Text = "ASCIIもUnicodeに変換する(&A)"
        Me.chkChangeASCII.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(137, 544)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(311, 28)
        Me.Label5.TabIndex = 23
        '
        'cmdCopyString
        '
        Me.cmdCopyString.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyString.Location = New System.Drawing.Point(777, 89)
        Me.cmdCopyString.Name = "cmdCopyString"
        Me.cmdCopyString.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyString.TabIndex = 29
        Me.cmdCopyString.Text = "コピー(&B)"
        Me.cmdCopyString.UseVisualStyleBackColor = True
        '
        'cmdCopyShiftJisVert
        '
        Me.cmdCopyShiftJisVert.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyShiftJisVert.Location = New System.Drawing.Point(777, 118)
        Me.cmdCopyShiftJisVert.Name = "cmdCopyShiftJisVert"
        Me.cmdCopyShiftJisVert.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyShiftJisVert.TabIndex = 30
        Me.cmdCopyShiftJisVert.Text = "コピー(&D)"
        Me.cmdCopyShiftJisVert.UseVisualStyleBackColor = True
        '
        'cmdCopyJisVert
        '
        Me.cmdCopyJisVert.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyJisVert.Location = New System.Drawing.Point(777, 180)
        Me.cmdCopyJisVert.Name = "cmdCopyJisVert"
        Me.cmdCopyJisVert.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyJisVert.TabIndex = 31
        Me.cmdCopyJisVert.Text = "コピー(&F)"
        Me.cmdCopyJisVert.UseVisualStyleBackColor = True
        '
        'cmdCopyEbcdicVert
        '
        Me.cmdCopyEbcdicVert.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyEbcdicVert.Location = New System.Drawing.Point(777, 242)
        Me.cmdCopyEbcdicVert.Name = "cmdCopyEbcdicVert"
        Me.cmdCopyEbcdicVert.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyEbcdicVert.TabIndex = 32
        Me.cmdCopyEbcdicVert.Text = "コピー(&G)"
        Me.cmdCopyEbcdicVert.UseVisualStyleBackColor = True
        '
        'cmdCopyJefVert
        '
        Me.cmdCopyJefVert.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyJefVert.Location = New System.Drawing.Point(777, 304)
        Me.cmdCopyJefVert.Name = "cmdCopyJefVert"
        Me.cmdCopyJefVert.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyJefVert.TabIndex = 33
        Me.cmdCopyJefVert.Text = "コピー(&H)"
        Me.cmdCopyJefVert.UseVisualStyleBackColor = True
        '
        'cmdCopyShiftJisData
        '
        Me.cmdCopyShiftJisData.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyShiftJisData.Location = New System.Drawing.Point(777, 366)
        Me.cmdCopyShiftJisData.Name = "cmdCopyShiftJisData"
        Me.cmdCopyShiftJisData.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyShiftJisData.TabIndex = 34
        Me.cmdCopyShiftJisData.Text = "コピー(&J)"
        Me.cmdCopyShiftJisData.UseVisualStyleBackColor = True
        '
        'cmdCopyJisData
        '
        Me.cmdCopyJisData.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyJisData.Location = New System.Drawing.Point(777, 395)
        Me.cmdCopyJisData.Name = "cmdCopyJisData"
        Me.cmdCopyJisData.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyJisData.TabIndex = 35
        Me.cmdCopyJisData.Text = "コピー(&K)"
        Me.cmdCopyJisData.UseVisualStyleBackColor = True
        '
        'cmdCopyEbcdicData
        '
        Me.cmdCopyEbcdicData.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyEbcdicData.Location = New System.Drawing.Point(777, 424)
        Me.cmdCopyEbcdicData.Name = "cmdCopyEbcdicData"
        Me.cmdCopyEbcdicData.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyEbcdicData.TabIndex = 36
        Me.cmdCopyEbcdicData.Text = "コピー(&L)"
        Me.cmdCopyEbcdicData.UseVisualStyleBackColor = True
        '
        'cmdCopyJefData
        '
        Me.cmdCopyJefData.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyJefData.Location = New System.Drawing.Point(777, 453)
        Me.cmdCopyJefData.Name = "cmdCopyJefData"
        Me.cmdCopyJefData.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyJefData.TabIndex = 37
        Me.cmdCopyJefData.Text = "コピー(&M)"
        Me.cmdCopyJefData.UseVisualStyleBackColor = True
        '
        'cmdCopyUtf8Data
        '
        Me.cmdCopyUtf8Data.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyUtf8Data.Location = New System.Drawing.Point(777, 482)
        Me.cmdCopyUtf8Data.Name = "cmdCopyUtf8Data"
        Me.cmdCopyUtf8Data.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyUtf8Data.TabIndex = 38
        Me.cmdCopyUtf8Data.Text = "コピー(&N)"
        Me.cmdCopyUtf8Data.UseVisualStyleBackColor = True
        '
        'cmdCopyUnicodeData
        '
        Me.cmdCopyUnicodeData.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCopyUnicodeData.Location = New System.Drawing.Point(777, 511)
        Me.cmdCopyUnicodeData.Name = "cmdCopyUnicodeData"
        Me.cmdCopyUnicodeData.Size = New System.Drawing.Size(60, 23)
        Me.cmdCopyUnicodeData.TabIndex = 39
        Me.cmdCopyUnicodeData.Text = "コピー(&P)"
        Me.cmdCopyUnicodeData.UseVisualStyleBackColor = True
        '
        'lblJIS2004
        '
        Me.lblJIS2004.Location = New System.Drawing.Point(122, 71)
        Me.lblJIS2004.Name = "lblJIS2004"
        Me.lblJIS2004.Size = New System.Drawing.Size(649, 21)
        Me.lblJIS2004.TabIndex = 56
        Me.lblJIS2004.Text = "JIS2004"
        Me.lblJIS2004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCHGHEX
        '
        Me.AcceptButton = Me.cmdEnter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClear
        Me.ClientSize = New System.Drawing.Size(854, 631)
        Me.Controls.Add(Me.cmdCopyUnicodeData)
        Me.Controls.Add(Me.cmdCopyUtf8Data)
        Me.Controls.Add(Me.cmdCopyJefData)
        Me.Controls.Add(Me.cmdCopyEbcdicData)
        Me.Controls.Add(Me.cmdCopyJisData)
        Me.Controls.Add(Me.cmdCopyShiftJisData)
        Me.Controls.Add(Me.cmdCopyJefVert)
        Me.Controls.Add(Me.cmdCopyEbcdicVert)
        Me.Controls.Add(Me.cmdCopyJisVert)
        Me.Controls.Add(Me.cmdCopyShiftJisVert)
        Me.Controls.Add(Me.cmdCopyString)
        Me.Controls.Add(Me.chkChangeASCII)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEscape)
        Me.Controls.Add(Me.lblJisVert)
        Me.Controls.Add(Me.chkJisVert)
        Me.Controls.Add(Me.txtJisVert)
        Me.Controls.Add(Me.chkJisData)
        Me.Controls.Add(Me.txtJisData)
        Me.Controls.Add(Me.lblJisData)
        Me.Controls.Add(Me.lblJefVert)
        Me.Controls.Add(Me.lblEbcdicVert)
        Me.Controls.Add(Me.lblShiftjisVert)
        Me.Controls.Add(Me.chkJefVert)
        Me.Controls.Add(Me.chkJefData)
        Me.Controls.Add(Me.lblJefData)
        Me.Controls.Add(Me.txtJefData)
        Me.Controls.Add(Me.txtJefVert)
        Me.Controls.Add(Me.cmdVertPaste)
        Me.Controls.Add(Me.chkEbcdicVert)
        Me.Controls.Add(Me.chkShiftjisVert)
        Me.Controls.Add(Me.chkEbcdicData)
        Me.Controls.Add(Me.chkCopyAll)
        Me.Controls.Add(Me.chkUnicodeData)
        Me.Controls.Add(Me.chkUtf8Data)
        Me.Controls.Add(Me.chkShiftjisData)
        Me.Controls.Add(Me.chkString)
        Me.Controls.Add(Me.txtUtf8Data)
        Me.Controls.Add(Me.txtShiftJisData)
        Me.Controls.Add(Me.lblUnicode)
        Me.Controls.Add(Me.txtUnicodeData)
        Me.Controls.Add(Me.cmdEnter)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblUtf8)
        Me.Controls.Add(Me.lblEbcdicData)
        Me.Controls.Add(Me.lblShiftJisData)
        Me.Controls.Add(Me.lblString)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtEbcdicData)
        Me.Controls.Add(Me.txtEbcdicVert)
        Me.Controls.Add(Me.txtString)
        Me.Controls.Add(Me.txtShiftJisVert)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblJIS2004)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCHGHEX"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = resources.GetString("$this.Text")
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtShiftJisVert As System.Windows.Forms.TextBox
    Friend WithEvents txtString As System.Windows.Forms.TextBox
    Friend WithEvents txtEbcdicData As System.Windows.Forms.TextBox
    Friend WithEvents txtEbcdicVert As System.Windows.Forms.TextBox
    Friend WithEvents lblString As System.Windows.Forms.Label
    Friend WithEvents lblShiftJisData As System.Windows.Forms.Label
    Friend WithEvents lblEbcdicData As System.Windows.Forms.Label
    Friend WithEvents lblUtf8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtUtf8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtEbcdic As System.Windows.Forms.RadioButton
    Friend WithEvents rbtShiftJis As System.Windows.Forms.RadioButton
    Friend WithEvents rbtString As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sbrStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdEnter As System.Windows.Forms.Button
    Friend WithEvents lblUnicode As System.Windows.Forms.Label
    Friend WithEvents txtUnicodeData As System.Windows.Forms.TextBox
    Friend WithEvents txtShiftJisData As System.Windows.Forms.TextBox
    Friend WithEvents txtUtf8Data As System.Windows.Forms.TextBox
    Friend WithEvents rbtUnicode As System.Windows.Forms.RadioButton
    Friend WithEvents chkEbcdicVert As System.Windows.Forms.CheckBox
    Friend WithEvents chkShiftjisVert As System.Windows.Forms.CheckBox
    Friend WithEvents chkEbcdicData As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnicodeData As System.Windows.Forms.CheckBox
    Friend WithEvents chkUtf8Data As System.Windows.Forms.CheckBox
    Friend WithEvents chkShiftjisData As System.Windows.Forms.CheckBox
    Friend WithEvents chkString As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdVertPaste As System.Windows.Forms.Button
    Friend WithEvents sbrLength As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbrSurrogate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkJefVert As System.Windows.Forms.CheckBox
    Friend WithEvents chkJefData As System.Windows.Forms.CheckBox
    Friend WithEvents lblJefData As System.Windows.Forms.Label
    Friend WithEvents txtJefData As System.Windows.Forms.TextBox
    Friend WithEvents txtJefVert As System.Windows.Forms.TextBox
    Friend WithEvents rbtJef As System.Windows.Forms.RadioButton
    Friend WithEvents lblJefVert As System.Windows.Forms.Label
    Friend WithEvents lblEbcdicVert As System.Windows.Forms.Label
    Friend WithEvents lblShiftjisVert As System.Windows.Forms.Label
    Friend WithEvents chkJisData As System.Windows.Forms.CheckBox
    Friend WithEvents txtJisData As System.Windows.Forms.TextBox
    Friend WithEvents lblJisData As System.Windows.Forms.Label
    Friend WithEvents lblJisVert As System.Windows.Forms.Label
    Friend WithEvents chkJisVert As System.Windows.Forms.CheckBox
    Friend WithEvents txtJisVert As System.Windows.Forms.TextBox
    Friend WithEvents rbtJis As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblJjisVert As System.Windows.Forms.Label
    Friend WithEvents txtEscape As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkChangeASCII As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdCopyString As System.Windows.Forms.Button
    Friend WithEvents cmdCopyShiftJisVert As System.Windows.Forms.Button
    Friend WithEvents cmdCopyJisVert As System.Windows.Forms.Button
    Friend WithEvents cmdCopyEbcdicVert As System.Windows.Forms.Button
    Friend WithEvents cmdCopyJefVert As System.Windows.Forms.Button
    Friend WithEvents cmdCopyShiftJisData As System.Windows.Forms.Button
    Friend WithEvents cmdCopyJisData As System.Windows.Forms.Button
    Friend WithEvents cmdCopyEbcdicData As System.Windows.Forms.Button
    Friend WithEvents cmdCopyJefData As System.Windows.Forms.Button
    Friend WithEvents cmdCopyUtf8Data As System.Windows.Forms.Button
    Friend WithEvents cmdCopyUnicodeData As System.Windows.Forms.Button
    Friend WithEvents lblJIS2004 As System.Windows.Forms.Label

End Class
