' Drives a code-conversion window with seven input kinds chosen by radio buttons: plain text,
' Shift JIS, JIS, EBCDIC, JEF, UTF-8 and Unicode hex. On Enter, the chosen box is decoded to text,
' and every other representation is rebuilt from that text, including two-line vertical hex views
' for the four byte codes. selectInputCode marks active boxes with a white background and TabStop
' True. clearForm, setFocus, the Enter handlers and the vertical paste all read those two
' properties back as the active-field state. Conversion errors travel through the shared blnError
' flag. Settings are read from an INI file in Load and written back in FormClosing.
Option Explicit On

Imports System.Globalization

Public Class frmCHGHEX
    ''' <summary>
    ''' Background of an inactive box. The contrast with Color.White is state, not only looks:
    ''' cmdVertPaste_Click picks its target code by finding which vertical box is White.
    ''' </summary>
    Private VERY_LIGHT_YELLOW As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 192)
    ''' <summary>
    ''' Win32 HideCaret on a box's window handle, so an inactive box shows no blinking caret during
    ''' the moment it holds focus.
    ''' </summary>
    Private Declare Function HideCaret Lib "user32.dll" (ByVal hwnd As IntPtr) As Boolean    'キャレット(テキストボックスでカーソルが点滅してるところの縦棒)を消す
    '=================
    '無効なフィールド
    '=================
    Private Sub txtString_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtString.Enter
        ' A box counts as inactive whenever selectInputCode left its TabStop False. A click would
        ' still give it focus, so the caret is hidden and focus is pushed to StatusStrip1, which
        ' keeps keystrokes out of it. While txtString is the active input its TabStop is True, and
        ' the handler does nothing.
        If txtString.TabStop = False Then
            'キャレットを消す
            HideCaret(txtString.Handle)
            ' The status strip receives focus instead of another TextBox, so no other box's Enter
            ' handler runs as a side effect.
            StatusStrip1.Focus()
        End If
    End Sub
    Private Sub txtShiftJisData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShiftJisData.Enter
        ' Same rule as the plain-text box; it applies only while Shift JIS is not the input kind.
        If txtShiftJisData.TabStop = False Then
            'キャレットを消す
            HideCaret(txtShiftJisData.Handle)
            StatusStrip1.Focus()
        End If
    End Sub
    Private Sub txtJisData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJisData.Enter
        If txtJisData.TabStop = False Then
            'キャレットを消す
            HideCaret(txtJisData.Handle)
            StatusStrip1.Focus()
        End If
    End Sub
    Private Sub txtEbcdicData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEbcdicData.Enter
        If txtEbcdicData.TabStop = False Then
            'キャレットを消す
            HideCaret(txtEbcdicData.Handle)
            StatusStrip1.Focus()
        End If
    End Sub
    Private Sub txtJefData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJefData.Enter
        If txtJefData.TabStop = False Then
            'キャレットを消す
            HideCaret(txtJefData.Handle)
            StatusStrip1.Focus()
        End If
    End Sub
    Private Sub txtUtf8Data_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtf8Data.Enter
        If txtUtf8Data.TabStop = False Then
            'キャレットを消す
            HideCaret(txtUtf8Data.Handle)
            StatusStrip1.Focus()
        End If
    End Sub
    Private Sub txtUnicodeData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnicodeData.Enter
        If txtUnicodeData.TabStop = False Then
            'キャレットを消す
            HideCaret(txtUnicodeData.Handle)
            StatusStrip1.Focus()
        End If
    End Sub
    Private Sub txtEscape_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEscape.Enter
        ' selectInputCode activates txtEscape only in the plain-text and Unicode modes; in every
        ' other mode it is blurred like a result box.
        If txtEscape.TabStop = False Then
            'キャレットを消す
            HideCaret(txtEscape.Handle)
            StatusStrip1.Focus()
        End If
    End Sub

    '=============
    '常に無効
    '=============
    Private Sub txtShiftJisVert_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShiftJisVert.Enter
        'キャレットを消す
        HideCaret(txtShiftJisVert.Handle)
        ' selectInputCode never sets TabStop True on a vertical box, so unlike the data boxes
        ' these are blurred on every entry. Their content comes only from conversion or from the
        ' vertical paste.
        StatusStrip1.Focus()
    End Sub
    Private Sub txtJisVert_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJisVert.Enter
        'キャレットを消す
        HideCaret(txtJisVert.Handle)
        StatusStrip1.Focus()
    End Sub
    Private Sub txtEbcdicVert_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEbcdicVert.Enter
        'キャレットを消す
        HideCaret(txtEbcdicVert.Handle)
        StatusStrip1.Focus()
    End Sub
    Private Sub txtJefVert_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJefVert.Enter
        'キャレットを消す
        HideCaret(txtJefVert.Handle)
        StatusStrip1.Focus()
    End Sub
    ' Mono focuses a clicked TextBox again after its Enter handler moved the focus away; by
    ' MouseUp it can be moved for good, as on Windows. After a double-click setFocus has already
    ' moved it to the input field.
    Private Sub txtInactive_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        txtString.MouseUp, txtShiftJisData.MouseUp, txtJisData.MouseUp, txtEbcdicData.MouseUp, txtJefData.MouseUp, txtUtf8Data.MouseUp,
        txtUnicodeData.MouseUp, txtEscape.MouseUp, txtShiftJisVert.MouseUp, txtJisVert.MouseUp, txtEbcdicVert.MouseUp, txtJefVert.MouseUp
        ' Acts only when an inactive box still holds focus at MouseUp; an active input box keeps
        ' the focus the click gave it.
        If CType(sender, TextBox).TabStop = False And CType(sender, TextBox).Focused Then StatusStrip1.Focus()
    End Sub

    '=================
    '入力コードの選択
    '=================
    Private Sub rbtString_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtString.Click
        ' Clicking a radio button reconfigures which boxes are active. Setting Checked in code
        ' raises no Click, which is why Load calls selectInputCode itself.
        selectInputCode()
    End Sub
    Private Sub rbtShiftJis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtShiftJis.Click
        selectInputCode()
    End Sub
    Private Sub rbtJis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtJis.Click
        selectInputCode()
    End Sub
    Private Sub rbtEbcdic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtEbcdic.Click
        selectInputCode()
    End Sub
    Private Sub rbtJef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtJef.Click
        selectInputCode()
    End Sub
    Private Sub rbtUtf8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtUtf8.Click
        selectInputCode()
    End Sub
    Private Sub rbtUnicode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtUnicode.Click
        selectInputCode()

        ' The Unicode note stays on the status line until clearForm or a conversion overwrites
        ' sbrStatus.
        sbrStatus.Text = "【注意】Unicodeの変換はエスケープするか1文字分の16進数(0000-1FFFFF)のみ可能です。結合文字も変換できません。"
    End Sub

    '=====================
    'コピーはまとめて選択
    '=====================
    Private Sub chkString_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkString.Click
        ' Each single copy box re-evaluates the master box so that it mirrors whether all eleven
        ' are ticked.
        chkCopyAllCheck()
    End Sub
    Private Sub chkShiftjisData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShiftjisData.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkShiftjisVert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShiftjisVert.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkJisData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJisData.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkJisVert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJisVert.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkEbcdicData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEbcdicData.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkEbcdicVert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEbcdicVert.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkJefData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJefData.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkJefVert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJefVert.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkUtf8Data_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUtf8Data.Click
        chkCopyAllCheck()
    End Sub
    Private Sub chkUnicodeData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUnicodeData.Click
        chkCopyAllCheck()
    End Sub
    ''' <summary>
    ''' Sets chkCopyAll to the AND of all eleven per-field boxes; for example, ten ticked with
    ''' chkUnicodeData clear gives False. Writing Checked in code raises no Click, so this cannot
    ''' loop back into chkCopyAll_Click.
    ''' </summary>
    Private Sub chkCopyAllCheck()
        If chkString.Checked = True And
           chkShiftjisData.Checked = True And
           chkShiftjisVert.Checked = True And
           chkJisData.Checked = True And
           chkJisVert.Checked = True And
           chkEbcdicData.Checked = True And
           chkEbcdicVert.Checked = True And
           chkJefData.Checked = True And
           chkJefVert.Checked = True And
           chkUtf8Data.Checked = True And
           chkUnicodeData.Checked = True Then

            chkCopyAll.Checked = True
        Else
            chkCopyAll.Checked = False
        End If
    End Sub
    Private Sub chkCopyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCopyAll.Click
        ' A CheckBox has already toggled when its Click fires, so Checked is the new state, and it
        ' is copied to all eleven boxes. Those assignments raise no Click of their own, so
        ' chkCopyAllCheck is not re-entered.
        If chkCopyAll.Checked = True Then
            chkString.Checked = True

            chkShiftjisData.Checked = True
            chkShiftjisVert.Checked = True

            chkJisData.Checked = True
            chkJisVert.Checked = True

            chkEbcdicData.Checked = True
            chkEbcdicVert.Checked = True

            chkJefData.Checked = True
            chkJefVert.Checked = True

            chkUtf8Data.Checked = True
            chkUnicodeData.Checked = True
        Else
            chkString.Checked = False

            chkShiftjisData.Checked = False
            chkShiftjisVert.Checked = False

            chkJisData.Checked = False
            chkJisVert.Checked = False

            chkEbcdicData.Checked = False
            chkEbcdicVert.Checked = False

            chkJefData.Checked = False
            chkJefVert.Checked = False

            chkUtf8Data.Checked = False
            chkUnicodeData.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so these keys reach the form before the focused box. Ctrl+C sets e.Handled,
    ''' because Mono's focused TextBox would otherwise copy its selection, even an empty one, over the
    ''' copied fields; the focused control still gets the other keys. Enter and Esc are handled
    ''' through AcceptButton and CancelButton instead.
    ''' </summary>
    Private Sub frmCHGHEX_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim frm As Form

        ' Only Ctrl+P, Ctrl+C and F1 are acted on; every other key passes through to the focused
        ' control unchanged.
        Select Case e.KeyCode
            Case Keys.P
                If e.Control = True Then
                    'Ctrl+Pで印刷
                    basPrintForm.PrintForm(Me)
                End If
            Case Keys.C
                If e.Control = True Then
                    'Ctrl+Cでコピー
                    copyProcess()
                    e.Handled = True
                End If
            Case Keys.F1
                ' F1 opens the about box modally. A form shown with ShowDialog is not disposed
                ' when it closes, so it is disposed explicitly here.
                frm = New frmAbout
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Restores saved state before first display: position, escape string, copy choices and the
    ''' ASCII option come from an INI file in the parent folder of Application.LocalUserAppDataPath,
    ''' the conversion tables from resources, and the input kind is restored last. The order
    ''' matters. The copy boxes are restored before chkCopyAllCheck reads them, and the form is
    ''' shown before selectInputCode tries to move focus.
    ''' </summary>
    Private Sub frmCHGHEX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTop As String
        Dim strLeft As String
        ' Zero doubles as "no saved position" in the test below, so these defaults disable
        ' restoring.
        Dim intTop As Integer = 0
        Dim intLeft As Integer = 0
        'ディスプレイのサイズと作業領域（タスクバーを除いた領域）の取得
        Dim screenSize As Rectangle = Screen.PrimaryScreen.WorkingArea

        '------------------------
        '前回のウィンドウの位置を復元
        strTop = PrivateProfileString.GetIni _
            (Me.ProductName, "Top", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        strLeft = PrivateProfileString.GetIni _
            (Me.ProductName, "Left", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        ' Both values must be numeric; otherwise both stay 0 and the saved position is ignored.
        If IsNumeric(strTop) = True And IsNumeric(strLeft) = True Then
            intTop = CInt(strTop)
            intLeft = CInt(strLeft)
        End If
        ' A stored 0 or negative coordinate counts as no saved position. A window closed with its
        ' edge at or beyond the primary screen's origin therefore reopens at the form's configured
        ' start position.
        If intTop > 0 And intLeft > 0 Then
            ' Mono applies CenterScreen after Load, over the position set here; Windows keeps it.
            Me.StartPosition = FormStartPosition.Manual
            ' The position is assigned first and then pulled into the primary screen's working
            ' area. With a working area from top 0 and height 1040, a 400-high form saved at Top
            ' 900 would end at 1300, so it is moved to 1040 - 400 = 640.
            Me.Top = intTop
            Me.Left = intLeft

            'ウィンドウの位置が見えないと困るので値を補正する
            If Me.Top < screenSize.Top Then
                'タイトルバーがスクリーンより上にある場合
                Me.Top = screenSize.Top
            ElseIf (screenSize.Top + screenSize.Height) < (Me.Top + Me.Height) Then
                'タイトルバーがスクリーンより下にある場合
                Me.Top = screenSize.Top + screenSize.Height - Me.Height
            End If
            ' Same clamp horizontally. The left test wins first; a form wider than the working
            ' area is aligned to the right edge, which can leave its left edge off screen.
            If Me.Left < screenSize.Left Then
                'タイトルバーがスクリーンより左にある場合
                Me.Left = screenSize.Left
            ElseIf (screenSize.Left + screenSize.Width) < (Me.Left + Me.Width) Then
                'タイトルバーがスクリーンより右にある場合
                Me.Left = screenSize.Left + screenSize.Width - Me.Width
            End If
        End If

        'エスケープ文字列を設定
        txtEscape.Text = PrivateProfileString.GetIni _
            (Me.ProductName, "Escape", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")

        'コピーチェックボックス全部を復元
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyString", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            ' Each copy option is ticked only when its key reads exactly "1"; a missing key or any
            ' other value leaves the box as it is.
            chkString.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyShiftJisVert", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkShiftjisVert.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyShiftJisData", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkShiftjisData.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyJisVert", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkJisVert.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyJisData", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkJisData.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyEbcdicVert", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkEbcdicVert.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyEbcdicData", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkEbcdicData.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyJefVert", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkJefVert.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyJefData", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkJefData.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyUtf8Data", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkUtf8Data.Checked = True
        End If
        If PrivateProfileString.GetIni _
            (Me.ProductName, "CopyUnicodeData", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            chkUnicodeData.Checked = True
        End If

        If PrivateProfileString.GetIni _
            (Me.ProductName, "ChangeASCII", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini") = "1" Then
            ' This option is passed to utf8ToUnicode as its third argument in every conversion
            ' routine.
            chkChangeASCII.Checked = True
        End If

        'コピーチェックボックスまとめて選択なら全部TRUE/FALSE
        chkCopyAllCheck()

        'EBCDIC テーブルの読込
        EBCDIC_DBCS_TABLE = My.Resources.PSYS1IBM
        ' The EBCDIC double-byte table takes the resource as a whole, while the single-byte table
        ' and the JEF table are split into one element per CR LF line. All three are filled here,
        ' before any conversion can run.
        EBCDIC_SBCS_TABLE = Split(My.Resources.BYTECODE, vbCrLf)

        'JEF テーブルの読込
        JEF_DBCS_TABLE = Split(My.Resources.JEF2SJIS, vbCrLf)

        'フォームのクリア
        clearForm(True)

        'フォームの表示
        Me.Show()

        '入力コードの復元
        Select Case PrivateProfileString.GetIni _
            (Me.ProductName, "InputCode", String.Empty, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            ' Codes 2 to 7 match the order FormClosing writes them in; "1", a missing key or
            ' anything else falls back to plain text. Checked set in code raises no Click, so
            ' selectInputCode is called explicitly afterwards, once the form is visible and its
            ' Focus calls can take effect.
            Case "2"
                rbtShiftJis.Checked = True
            Case "3"
                rbtJis.Checked = True
            Case "4"
                rbtEbcdic.Checked = True
            Case "5"
                rbtJef.Checked = True
            Case "6"
                rbtUtf8.Checked = True
            Case "7"
                rbtUnicode.Checked = True
            Case Else
                rbtString.Checked = True
        End Select
        selectInputCode()
    End Sub
    ''' <summary>
    ''' Writes every setting back on each close to the same INI file Load reads. Flags are "1" or
    ''' "0", the escape string is trimmed, and the input kind is a code from 1 to 7.
    ''' </summary>
    Private Sub frmCHGHEX_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'エスケープ文字列を保存
        PrivateProfileString.PutIni _
        (Me.ProductName, "Escape", txtEscape.Text.Trim, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")

        'コピーチェックボックス全部を保存
        If chkString.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyString", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyString", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkShiftjisVert.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyShiftjisVert", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyShiftjisVert", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkShiftjisData.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyShiftjisData", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyShiftjisData", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkJisVert.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJisVert", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJisVert", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkJisData.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJisData", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJisData", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkEbcdicVert.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyEbcdicVert", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyEbcdicVert", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkEbcdicData.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyEbcdicData", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyEbcdicData", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkJefVert.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJefVert", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJefVert", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkJefData.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJefData", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyJefData", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkUtf8Data.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyUtf8Data", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyUtf8Data", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
        If chkUnicodeData.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyUnicodeData", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "CopyUnicodeData", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If

        If chkChangeASCII.Checked = True Then
            PrivateProfileString.PutIni _
                (Me.ProductName, "ChangeASCII", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        Else
            PrivateProfileString.PutIni _
                (Me.ProductName, "ChangeASCII", "0", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If

        '入力コードの保存
        Select Case True
            ' Select Case True runs the first radio whose Checked is True. With none checked, no
            ' InputCode is written and the earlier value stays in the file.
            Case rbtString.Checked
                PrivateProfileString.PutIni _
                    (Me.ProductName, "InputCode", "1", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            Case rbtShiftJis.Checked
                PrivateProfileString.PutIni _
                    (Me.ProductName, "InputCode", "2", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            Case rbtJis.Checked
                PrivateProfileString.PutIni _
                    (Me.ProductName, "InputCode", "3", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            Case rbtEbcdic.Checked
                PrivateProfileString.PutIni _
                    (Me.ProductName, "InputCode", "4", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            Case rbtJef.Checked
                PrivateProfileString.PutIni _
                    (Me.ProductName, "InputCode", "5", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            Case rbtUtf8.Checked
                PrivateProfileString.PutIni _
                    (Me.ProductName, "InputCode", "6", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            Case rbtUnicode.Checked
                PrivateProfileString.PutIni _
                    (Me.ProductName, "InputCode", "7", Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End Select

        'ウィンドウの位置を保存
        If Me.WindowState = FormWindowState.Normal Then
            ' The position is saved only for a normal window, so closing while minimized or
            ' maximized keeps the last normal position in the file.
            PrivateProfileString.PutIni _
                (Me.ProductName, "Top", Me.Top, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
            PrivateProfileString.PutIni _
                (Me.ProductName, "Left", Me.Left, Application.LocalUserAppDataPath & "\..\" & Me.ProductName & ".ini")
        End If
    End Sub

    ''' <summary>
    ''' Clear empties every data and vertical box; the escape string is kept.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        'フォームのクリア
        clearForm(True)
    End Sub
    ''' <summary>
    ''' Puts every box into the inactive state (yellow, TabStop False, plain label), then activates
    ''' only what the selected radio needs. For the four byte codes, the data box becomes the
    ''' focusable input. Its vertical box only turns White: it stays unfocusable but marks the code
    ''' for cmdVertPaste_Click. The plain-text and Unicode modes also activate txtEscape. The
    ''' "&amp;S" and "&amp;W" labels give Alt+S and Alt+W access keys, which move focus to the
    ''' control after the label in tab order.
    ''' </summary>
    Private Sub selectInputCode()
        '貼り付けを無効
        cmdVertPaste.Enabled = False

        'ラベルを初期化
        lblString.Text = "文字列"
        lblShiftJisData.Text = "Shift JIS"
        lblJisData.Text = "JIS"
        lblEbcdicData.Text = "EBCDIC"
        lblJefData.Text = "JEF"
        lblShiftjisVert.Text = "Shift JIS"
        lblJisVert.Text = "JIS"
        lblEbcdicVert.Text = "EBCDIC"
        lblJefVert.Text = "JEF"
        lblUtf8.Text = "UTF-8"
        lblUnicode.Text = "Unicode"

        'コントロールを初期化(無効)
        txtString.BackColor = VERY_LIGHT_YELLOW
        txtShiftJisData.BackColor = VERY_LIGHT_YELLOW
        txtShiftJisVert.BackColor = VERY_LIGHT_YELLOW
        txtJisData.BackColor = VERY_LIGHT_YELLOW
        txtJisVert.BackColor = VERY_LIGHT_YELLOW
        txtEbcdicData.BackColor = VERY_LIGHT_YELLOW
        txtEbcdicVert.BackColor = VERY_LIGHT_YELLOW
        txtJefData.BackColor = VERY_LIGHT_YELLOW
        txtJefVert.BackColor = VERY_LIGHT_YELLOW
        txtUtf8Data.BackColor = VERY_LIGHT_YELLOW
        txtUnicodeData.BackColor = VERY_LIGHT_YELLOW
        txtEscape.BackColor = VERY_LIGHT_YELLOW

        'コントロールを初期化(使用不可)
        txtString.TabStop = False
        txtShiftJisData.TabStop = False
        txtShiftJisVert.TabStop = False
        txtJisData.TabStop = False
        txtJisVert.TabStop = False
        txtEbcdicData.TabStop = False
        txtEbcdicVert.TabStop = False
        txtJefData.TabStop = False
        txtJefVert.TabStop = False
        txtUtf8Data.TabStop = False
        txtUnicodeData.TabStop = False
        txtEscape.TabStop = False

        'コントロールを使用可
        Select Case True
            ' Exactly one case runs. If no radio is checked, every box stays inactive and the
            ' paste button stays disabled.
            Case rbtString.Checked
                lblString.Text = "文字列 (&S)"
                txtString.BackColor = Color.White
                txtString.TabStop = True
                txtEscape.BackColor = Color.White
                txtEscape.TabStop = True
                txtString.Focus()
            Case rbtShiftJis.Checked
                ' Vertical paste is enabled only for the four codes that have a vertical box.
                cmdVertPaste.Enabled = True
                lblShiftJisData.Text = "Shift JIS (&S)"
                lblShiftjisVert.Text = "Shift JIS (&W)"
                txtShiftJisData.BackColor = Color.White
                txtShiftJisVert.BackColor = Color.White
                txtShiftJisData.TabStop = True
                txtShiftJisData.Focus()
            Case rbtJis.Checked
                cmdVertPaste.Enabled = True
                lblJisData.Text = "JIS (&S)"
                lblJisVert.Text = "JIS (&W)"
                txtJisData.BackColor = Color.White
                txtJisVert.BackColor = Color.White
                txtJisData.TabStop = True
                txtJisData.Focus()
            Case rbtEbcdic.Checked
                cmdVertPaste.Enabled = True
                lblEbcdicData.Text = "EBCDIC (&S)"
                lblEbcdicVert.Text = "EBCDIC (&W)"
                txtEbcdicData.BackColor = Color.White
                txtEbcdicVert.BackColor = Color.White
                txtEbcdicData.TabStop = True
                txtEbcdicData.Focus()
            Case rbtJef.Checked
                cmdVertPaste.Enabled = True
                lblJefData.Text = "JEF (&S)"
                lblJefVert.Text = "JEF (&W)"
                txtJefData.BackColor = Color.White
                txtJefVert.BackColor = Color.White
                txtJefData.TabStop = True
                txtJefData.Focus()
            Case rbtUtf8.Checked
                lblUtf8.Text = "UTF-8 (&S)"
                txtUtf8Data.BackColor = Color.White
                txtUtf8Data.TabStop = True
                txtUtf8Data.Focus()
            Case rbtUnicode.Checked
                lblUnicode.Text = "Unicode (&S)"
                txtUnicodeData.BackColor = Color.White
                txtEscape.BackColor = Color.White
                txtUnicodeData.TabStop = True
                txtEscape.TabStop = True
                txtUnicodeData.Focus()
        End Select

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' With True, all eleven data and vertical boxes are emptied. With False, only the inactive
    ''' ones are, so the user's current input survives a conversion or paste while all earlier
    ''' results go. Vertical boxes are always inactive, so they are emptied in both modes. txtEscape
    ''' is never touched. The JIS X 0213 notice, the length and surrogate panels and the key-help
    ''' status line are reset, and focus returns to the active input.
    ''' </summary>
    Private Sub clearForm(ByVal blnAllTextClear As Boolean)
        If blnAllTextClear = True Then
            'すべてのテキストをクリア
            txtString.Clear()
            txtShiftJisData.Clear()
            txtShiftJisVert.Clear()
            txtJisData.Clear()
            txtJisVert.Clear()
            txtEbcdicData.Clear()
            txtEbcdicVert.Clear()
            txtJefData.Clear()
            txtJefVert.Clear()
            txtUtf8Data.Clear()
            txtUnicodeData.Clear()
        Else
            'フォームが無効なテキストはクリア
            If txtString.TabStop = False Then
                txtString.Clear()
            End If
            If txtShiftJisData.TabStop = False Then
                txtShiftJisData.Clear()
            End If
            If txtShiftJisVert.TabStop = False Then
                txtShiftJisVert.Clear()
            End If
            If txtJisData.TabStop = False Then
                txtJisData.Clear()
            End If
            If txtJisVert.TabStop = False Then
                txtJisVert.Clear()
            End If
            If txtEbcdicData.TabStop = False Then
                txtEbcdicData.Clear()
            End If
            If txtEbcdicVert.TabStop = False Then
                txtEbcdicVert.Clear()
            End If
            If txtJefData.TabStop = False Then
                txtJefData.Clear()
            End If
            If txtJefVert.TabStop = False Then
                txtJefVert.Clear()
            End If
            If txtUtf8Data.TabStop = False Then
                txtUtf8Data.Clear()
            End If
            If txtUnicodeData.TabStop = False Then
                txtUnicodeData.Clear()
            End If
        End If
        'ラベルをクリア
        lblJIS2004.Text = String.Empty

        'ステータスバーをクリア
        sbrStatus.Text = "[F1] バージョン情報/[Ctrl]+C コピー/[Ctrl]+P 画面印刷"
        sbrLength.Text = String.Empty
        sbrSurrogate.Text = String.Empty

        Me.Refresh()

        'フォーカスを設定
        setFocus()
    End Sub
    ''' <summary>
    ''' Focuses the first active TextBox among the form's direct child controls. txtEscape is
    ''' skipped so the escape box never takes focus from the real input. Me.Controls does not reach
    ''' controls nested in containers, and when nothing qualifies the focus stays where it is.
    ''' </summary>
    Private Sub setFocus()
        Dim ctl As Control

        For Each ctl In Me.Controls
            If TypeOf ctl Is TextBox Then
                If ctl.Name <> "txtEscape" Then
                    If ctl.TabStop = True Then
                        ctl.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub cmdVertPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVertPaste.Click
        Dim ido As IDataObject
        Dim aryClipBoard() As String    'クリップボードから貼り付けた内容の配列
        Dim strClipBoard As String      'クリップボードから貼り付けた内容

        Dim i As Integer
        Dim strConvert As String        '貼り付けた内容をキレイにした内容

        'フォームクリア(対象外の内容をクリア)
        clearForm(False)

        'クリップボードのオブジェクトを取得する
        ido = Clipboard.GetDataObject()
        'クリップボード取得
        If Not ido Is Nothing Then
            'テキスト形式なら貼り付け
            If Not ido.GetDataPresent( _
                   Type.GetType("System.String")) Then

                ' Clipboard content without a text format is refused before any parsing.
                sbrStatus.Text = "▲貼り付けることができない形式です。"
                Exit Sub
            End If
        Else
            sbrStatus.Text = "▲貼り付けるデータがありません。"
            Exit Sub
        End If


        '取得した内容を調整
        strClipBoard = Clipboard.GetText()

        ' Lines must be separated by CR LF. LF-only text stays a single element and is rejected
        ' just below, as is an empty clipboard text. Accepted are exactly two lines, or three
        ' lines where the third is blank.
        aryClipBoard = Split(strClipBoard, vbCrLf)
        'ペースト内容が不足している場合
        If UBound(aryClipBoard) < 1 Then
            sbrStatus.Text = "▲貼り付けることができない形式です。"
            Exit Sub
        End If
        'ペースト内容が多すぎる場合
        If UBound(aryClipBoard) > 2 Then
            sbrStatus.Text = "▲貼り付けることができない形式です。"
            Exit Sub
        End If
        ' A blank third element comes from text copied with a final line break, for example "8A"
        ' CR LF "2B" CR LF.
        If UBound(aryClipBoard) = 2 Then
            If Trim(aryClipBoard(2)) <> String.Empty Then
                sbrStatus.Text = "▲貼り付けることができない形式です。"
                Exit Sub
            End If
        End If
        '行ごとの文字数が異なる場合
        If Len(aryClipBoard(0)) <> Len(aryClipBoard(1)) Then
            ' Reached when the two lines differ in length, for example "8A2" over "2B"; the
            ' columns could not be paired.
            sbrStatus.Text = "▲貼り付けることができない形式です。"
            Exit Sub
        End If

        'ペーストの内容をきれいに
        aryClipBoard(0) = StrConv(aryClipBoard(0), VbStrConv.Uppercase)
        ' Upper-casing lets lower-case hex such as "8a" over "2b" pass the digit test. The
        ' upper-cased lines are also what the vertical box shows.
        aryClipBoard(1) = StrConv(aryClipBoard(1), VbStrConv.Uppercase)

        strConvert = String.Empty

        ' A column contributes only when both lines hold a hex digit there. "8 A" over "2 B" gives
        ' "82" + "AB" with the space column skipped; a column where only one line has a digit is
        ' dropped whole.
        For i = 1 To Len(aryClipBoard(0))
            If (InStr(1, "01234567890ABCDEF", Mid(aryClipBoard(0), i, 1)) > 0) And
               (InStr(1, "01234567890ABCDEF", Mid(aryClipBoard(1), i, 1)) > 0) Then
                strConvert = strConvert & Mid(aryClipBoard(0), i, 1) & Mid(aryClipBoard(1), i, 1)
            End If
        Next i

        ' The packed digits pass through cleanData before they are shown and converted.
        strConvert = cleanData(strConvert)

        'フォームに結果をセット(なんで今頃気がついた？)
        '※しかも全種類の分岐があるが説明すらめんどくさい
        Select Case True
            ' The target is chosen by which vertical box selectInputCode painted White. At most
            ' one is White at a time, and none is in the text, UTF-8 and Unicode modes, where the
            ' paste button is disabled.
            Case txtShiftJisVert.BackColor = System.Drawing.Color.White
                'Shift JIS
                txtShiftJisData.Text = strConvert
                txtShiftJisVert.Text = aryClipBoard(0) & vbCrLf & aryClipBoard(1)
            Case txtJisVert.BackColor = System.Drawing.Color.White
                'JIS
                txtJisData.Text = strConvert
                txtJisVert.Text = aryClipBoard(0) & vbCrLf & aryClipBoard(1)
            Case txtEbcdicVert.BackColor = System.Drawing.Color.White
                'EBCDIC
                txtEbcdicData.Text = strConvert
                txtEbcdicVert.Text = aryClipBoard(0) & vbCrLf & aryClipBoard(1)
            Case txtJefVert.BackColor = System.Drawing.Color.White
                'JEF
                txtJefData.Text = strConvert
                txtJefVert.Text = aryClipBoard(0) & vbCrLf & aryClipBoard(1)
        End Select

        '変換開始
        cmdEnter_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Runs one conversion: empties the inactive boxes, resets blnError, dispatches to the routine
    ''' for the selected input kind, then inspects the resulting text. blnError has to be False
    ''' before the routine starts, because each routine reads it only after its conversions to pick
    ''' its status message.
    ''' </summary>
    Private Sub cmdEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnter.Click
        'フォームクリア(対象外の内容をクリア)
        clearForm(False)

        'ラベルをクリア
        sbrLength.Text = String.Empty
        sbrSurrogate.Text = String.Empty

        'エラー状況を初期化
        blnError = False
        Select Case True
            Case rbtString.Checked
                stringInput()
            Case rbtShiftJis.Checked
                shiftjisInput()
            Case rbtJis.Checked
                jisInput()
            Case rbtEbcdic.Checked
                ebcdicInput()
            Case rbtJef.Checked
                jefInput()
            Case rbtUtf8.Checked
                utf8Input()
            Case rbtUnicode.Checked
                unicodeInput()
        End Select

        ' Works on txtString whatever the input kind was, because every routine leaves the decoded
        ' text there.
        stringCheck()

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Plain text is the hub case. Each byte code comes straight from txtString, each vertical view
    ''' from its data box, and the Unicode view from the UTF-8 result plus the escape string and
    ''' ASCII option. An empty box does nothing, so the status keeps the key help set by clearForm.
    ''' </summary>
    Private Sub stringInput()
        If txtString.Text <> String.Empty Then
            sbrStatus.Text = String.Empty
            'ラベルをクリア
            lblJIS2004.Text = String.Empty

            txtShiftJisData.Text = stringToShiftjis(txtString.Text)
            txtShiftJisVert.Text = dataToVertical(txtShiftJisData.Text)

            txtJisData.Text = stringToJis(txtString.Text)
            txtJisVert.Text = dataToVertical(txtJisData.Text)

            txtEbcdicData.Text = stringToEbcdic(txtString.Text)
            txtEbcdicVert.Text = dataToVertical(txtEbcdicData.Text)

            txtJefData.Text = stringToJef(txtString.Text)
            txtJefVert.Text = dataToVertical(txtJefData.Text)

            txtUtf8Data.Text = stringToUtf8(txtString.Text)
            txtUnicodeData.Text = utf8ToUnicode(txtUtf8Data.Text, txtEscape.Text, chkChangeASCII.Checked)

            If blnError = True Then
                sbrStatus.Text = "変換できない文字が入力されました。"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shift JIS is decoded to text first and every other code is derived from that text, so a
    ''' sequence that does not decode shows up the same way in all of them. The vertical view is
    ''' built from the user's own data.
    ''' </summary>
    Private Sub shiftjisInput()
        If txtShiftJisData.Text <> String.Empty Then
            sbrStatus.Text = String.Empty
            'ラベルをクリア
            lblJIS2004.Text = String.Empty

            txtString.Text = shiftjisToString(txtShiftJisData.Text)
            txtShiftJisVert.Text = dataToVertical(txtShiftJisData.Text)

            txtJisData.Text = stringToJis(txtString.Text)
            txtJisVert.Text = dataToVertical(txtJisData.Text)

            txtEbcdicData.Text = stringToEbcdic(txtString.Text)
            txtEbcdicVert.Text = dataToVertical(txtEbcdicData.Text)

            txtJefData.Text = stringToJef(txtString.Text)
            txtJefVert.Text = dataToVertical(txtJefData.Text)

            txtUtf8Data.Text = stringToUtf8(txtString.Text)
            txtUnicodeData.Text = utf8ToUnicode(txtUtf8Data.Text, txtEscape.Text, chkChangeASCII.Checked)

            If blnError = True Then
                sbrStatus.Text = "変換できないコードが入力されました。"
            End If
        End If
    End Sub
    ''' <summary>
    ''' JIS goes through Shift JIS: jisToShiftjis fills the Shift JIS box, and the text is decoded
    ''' back from it. On success, the status notes that double-byte codes take priority when they
    ''' are mixed with single-byte ones.
    ''' </summary>
    Private Sub jisInput()
        If txtJisData.Text <> String.Empty Then
            sbrStatus.Text = String.Empty
            'ラベルをクリア
            lblJIS2004.Text = String.Empty

            txtShiftJisData.Text = jisToShiftjis(txtJisData.Text)
            txtShiftJisVert.Text = dataToVertical(txtShiftJisData.Text)

            txtString.Text = shiftjisToString(txtShiftJisData.Text)
            txtJisVert.Text = dataToVertical(txtJisData.Text)

            txtEbcdicData.Text = stringToEbcdic(txtString.Text)
            txtEbcdicVert.Text = dataToVertical(txtEbcdicData.Text)

            txtJefData.Text = stringToJef(txtString.Text)
            txtJefVert.Text = dataToVertical(txtJefData.Text)

            txtUtf8Data.Text = stringToUtf8(txtString.Text)
            txtUnicodeData.Text = utf8ToUnicode(txtUtf8Data.Text, txtEscape.Text, chkChangeASCII.Checked)

            If blnError = True Then
                sbrStatus.Text = "変換できないコードが入力されました。"
            Else
                sbrStatus.Text = "[JIS] 全角の文字のコードと半角の文字のコードが混在している場合、全角のコードの変換を優先しています。"
            End If
        End If
    End Sub
    ''' <summary>
    ''' EBCDIC input follows the same order: decoded to text by ebcdicToString, then re-encoded,
    ''' with the same mixed-width note on success.
    ''' </summary>
    Private Sub ebcdicInput()
        If txtEbcdicData.Text <> String.Empty Then
            sbrStatus.Text = String.Empty
            'ラベルをクリア
            lblJIS2004.Text = String.Empty

            txtString.Text = ebcdicToString(txtEbcdicData.Text)
            txtEbcdicVert.Text = dataToVertical(txtEbcdicData.Text)

            txtShiftJisData.Text = stringToShiftjis(txtString.Text)
            txtShiftJisVert.Text = dataToVertical(txtShiftJisData.Text)

            txtJisData.Text = stringToJis(txtString.Text)
            txtJisVert.Text = dataToVertical(txtJisData.Text)

            txtJefData.Text = stringToJef(txtString.Text)
            txtJefVert.Text = dataToVertical(txtJefData.Text)

            txtUtf8Data.Text = stringToUtf8(txtString.Text)
            txtUnicodeData.Text = utf8ToUnicode(txtUtf8Data.Text, txtEscape.Text, chkChangeASCII.Checked)

            If blnError = True Then
                sbrStatus.Text = "変換できないコードが入力されました。"
            Else
                sbrStatus.Text = "[EBCDIC] 全角の文字のコードと半角の文字のコードが混在している場合、全角のコードの変換を優先しています。"
            End If
        End If
    End Sub
    ''' <summary>
    ''' JEF input is decoded by jefToString and then re-encoded the same way.
    ''' </summary>
    Private Sub jefInput()
        If txtJefData.Text <> String.Empty Then
            sbrStatus.Text = String.Empty
            'ラベルをクリア
            lblJIS2004.Text = String.Empty

            txtString.Text = jefToString(txtJefData.Text)
            txtJefVert.Text = dataToVertical(txtJefData.Text)

            txtShiftJisData.Text = stringToShiftjis(txtString.Text)
            txtShiftJisVert.Text = dataToVertical(txtShiftJisData.Text)

            txtJisData.Text = stringToJis(txtString.Text)
            txtJisVert.Text = dataToVertical(txtJisData.Text)

            txtEbcdicData.Text = stringToEbcdic(txtString.Text)
            txtEbcdicVert.Text = dataToVertical(txtEbcdicData.Text)

            txtUtf8Data.Text = stringToUtf8(txtString.Text)
            txtUnicodeData.Text = utf8ToUnicode(txtUtf8Data.Text, txtEscape.Text, chkChangeASCII.Checked)

            If blnError = True Then
                sbrStatus.Text = "変換できないコードが入力されました。"
            Else
                sbrStatus.Text = "[JEF] 全角の文字のコードと半角の文字のコードが混在している場合、全角のコードの変換を優先しています。"
            End If
        End If
    End Sub
    ''' <summary>
    ''' UTF-8 has no vertical view. The Unicode box is regenerated from the user's UTF-8 text
    ''' itself, not from the decoded string.
    ''' </summary>
    Private Sub utf8Input()
        If txtUtf8Data.Text <> String.Empty Then
            sbrStatus.Text = String.Empty
            'ラベルをクリア
            lblJIS2004.Text = String.Empty

            txtString.Text = utf8ToString(txtUtf8Data.Text)

            txtShiftJisData.Text = stringToShiftjis(txtString.Text)
            txtShiftJisVert.Text = dataToVertical(txtShiftJisData.Text)

            txtJisData.Text = stringToJis(txtString.Text)
            txtJisVert.Text = dataToVertical(txtJisData.Text)

            txtEbcdicData.Text = stringToEbcdic(txtString.Text)
            txtEbcdicVert.Text = dataToVertical(txtEbcdicData.Text)

            txtJefData.Text = stringToJef(txtString.Text)
            txtJefVert.Text = dataToVertical(txtJefData.Text)

            txtUnicodeData.Text = utf8ToUnicode(txtUtf8Data.Text, txtEscape.Text, chkChangeASCII.Checked)

            If blnError = True Then
                sbrStatus.Text = "変換できないコードが入力されました。"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the Unicode box in one of two ways. Without an escape string, or when the box does not
    ''' contain it, the whole box is one hex code for unicodeHexToString. Otherwise the box is split
    ''' on the escape: the part before the first escape is kept as plain text, and each later piece
    ''' is decoded. All codes except the Unicode box are then rebuilt from the assembled text, and
    ''' txtUnicodeData stays as typed.
    ''' </summary>
    Private Sub unicodeInput()
        Dim strOne() As String
        Dim strString As String
        Dim i As Integer


        If txtUnicodeData.Text <> String.Empty Then
            sbrStatus.Text = String.Empty
            'ラベルをクリア
            lblJIS2004.Text = String.Empty

            '※それなりに長くて説明すらめんどくさい

            'エスケープ文字がないか空白のみ
            If txtEscape.Text.Trim = String.Empty Then
                txtString.Text = unicodeHexToString(txtUnicodeData.Text)
            Else
                '取得した文字列中にエスケープ文字があるか
                If InStr(1, txtUnicodeData.Text.Trim, txtEscape.Text.Trim) < 1 Then
                    txtString.Text = unicodeHexToString(txtUnicodeData.Text)
                Else
                    strOne = Split(txtUnicodeData.Text.Trim, txtEscape.Text.Trim)
                    txtString.Text = String.Empty
                    strString = String.Empty

                    '先頭の空白をカット
                    txtString.Text = strOne(0).Trim
                    For i = 1 To UBound(strOne)
                        strOne(i) = strOne(i).Trim
                        ' Empty pieces, from adjacent escapes or a trailing escape, add nothing.
                        If strOne(i) <> String.Empty Then
                            ' A two-character piece is decoded with shiftjisToString; pieces of
                            ' one, three or four characters go to unicodeHexToString.
                            If strOne(i).Length = 2 Then
                                strString = shiftjisToString(strOne(i))
                            Else
                                '16進数が4桁以上の場合、4桁までは変換対象で、後は普通の文字列として結合する
                                If strOne(i).Length > 4 Then
                                    strString = unicodeHexToString(Strings.Left(strOne(i), 4))
                                    strString = strString & Strings.Right(strOne(i), strOne(i).Length - 4)
                                Else
                                    strString = unicodeHexToString(strOne(i))
                                End If
                            End If

                            ' A piece that decodes to an empty string is replaced by "〓", so its
                            ' position stays visible in the result.
                            If strString <> String.Empty Then
                                txtString.Text &= strString
                            Else
                                txtString.Text &= "〓"
                            End If
                        End If
                    Next i
                End If
            End If

            If blnError = True Then
                ' An error with nothing decoded shows the hint about a 4 to 6 digit code and
                ' stops, leaving the other boxes empty from the earlier clearForm. With some text
                ' decoded, conversion goes on under a warning.
                If txtString.Text = String.Empty Then
                    sbrStatus.Text = "▲エスケープしない場合、Unicodeは4～6桁の16進数(0000-1FFFFF)を指定してください"
                    Exit Sub
                Else
                    sbrStatus.Text = "一部に変換できないコードが入力されました。"
                End If
            End If

            txtShiftJisData.Text = stringToShiftjis(txtString.Text)
            txtShiftJisVert.Text = dataToVertical(txtShiftJisData.Text)

            txtJisData.Text = stringToJis(txtString.Text)
            txtJisVert.Text = dataToVertical(txtJisData.Text)

            txtEbcdicData.Text = stringToEbcdic(txtString.Text)
            txtEbcdicVert.Text = dataToVertical(txtEbcdicData.Text)

            txtJefData.Text = stringToJef(txtString.Text)
            txtJefVert.Text = dataToVertical(txtJefData.Text)

            ' The UTF-8 box is refilled from the decoded text; unlike the other routines, this one
            ' does not regenerate the Unicode box.
            txtUtf8Data.Text = stringToUtf8(txtString.Text)

        End If
    End Sub
    ''' <summary>
    ''' Fills the length and surrogate panels and the JIS X 0213:2004 notice from the final text; an
    ''' empty string leaves them as clearForm set them.
    ''' </summary>
    Private Sub stringCheck()
        If txtString.Text <> String.Empty Then
            Dim blnSurrogate As Boolean = False
            Dim blnCombining As Boolean = False
            Dim strString As String
            Dim strOne As String


            '=====
            '文字数の確認
            '=====
            strString = String.Empty
            strString = txtString.Text

            ' Counts text elements, not chars. A letter followed by a combining mark is two chars
            ' but one element, so it adds 1, and a surrogate pair also adds 1.
            sbrLength.Text = CStr(StringInfo.ParseCombiningCharacters(strString).Length)

            Dim element As String
            '探索オブジェクトの初期化
            Dim t As TextElementEnumerator = StringInfo.GetTextElementEnumerator(strString)
            t.Reset()

            ' Any element longer than one char is classified. Exactly two chars forming a
            ' surrogate pair sets blnSurrogate; anything else, such as a base letter with marks or
            ' a longer cluster, sets blnCombining.
            While t.MoveNext()
                element = t.GetTextElement()
                If 1 < element.Length Then
                    'ペアオブジェクト(サロゲートペア)
                    If element.Length = 2 AndAlso Char.IsSurrogatePair(element, 0) Then
                        blnSurrogate = True
                        '文字列が結合文字
                    Else
                        blnCombining = True
                    End If
                End If
            End While

            ' When both kinds occur, only the surrogate message is shown, because Select Case True
            ' takes the first true case.
            Select Case True
                '文字列中にサロゲートペアを含む
                Case blnSurrogate
                    Me.sbrSurrogate.Text = "サロゲートペアを含む"
                Case blnCombining
                    Me.sbrSurrogate.Text = "結合文字を含む"
                Case Else
                    Me.sbrSurrogate.Text = String.Empty
            End Select

            Dim blnJis2004ModCheck As Boolean = False      '字形変更された文字を含む場合にTrue
            Dim blnJis2004NewCheck As Boolean = False      '新しい文字を含む場合にTrue

            ' Mid walks UTF-16 code units, so a surrogate pair is tested against the resource
            ' strings as two separate halves. Because of ElseIf, a character found in the modified
            ' set is not tested against the new set. The loop stops early once both flags are set.
            For i As Integer = 1 To Len(strString)
                strOne = Mid(strString, i, 1)

                If InStr(My.Resources.JIS2004_MOD_CHARACTERS, strOne) > 0 Then
                    blnJis2004ModCheck = True
                ElseIf InStr(My.Resources.JIS2004_NEW_CHARACTERS, strOne) > 0 Then
                    blnJis2004NewCheck = True
                End If

                If blnJis2004ModCheck = True And blnJis2004NewCheck = True Then
                    Exit For
                End If
            Next i
            If blnJis2004ModCheck = True Then
                lblJIS2004.Text = "▼JIS X 0213:2004で字形変更された文字があります。"
            End If
            ' The two notices are concatenated, so both can appear. The &= relies on clearForm
            ' having emptied lblJIS2004 before this check.
            If blnJis2004NewCheck = True Then
                lblJIS2004.Text &= "▼JIS X 0213:2004で追加された文字があります(変換できません)。"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Builds one clipboard text from the fields whose copy boxes are ticked, in fixed order from
    ''' plain text to Unicode. Each field is followed by a blank line, and Unicode by two; an empty
    ''' field still adds its separators. If nothing is ticked the clipboard is left alone, which
    ''' also keeps Clipboard.SetText from receiving an empty string, something it does not accept.
    ''' </summary>
    Private Sub copyProcess()
        Dim strCopy As String

        strCopy = String.Empty

        If chkString.Checked = True Then
            strCopy = strCopy & (txtString.Text & vbCrLf & vbCrLf)
        End If

        If chkShiftjisData.Checked = True Then
            strCopy = strCopy & (txtShiftJisData.Text & vbCrLf & vbCrLf)
        End If
        If chkShiftjisVert.Checked = True Then
            strCopy = strCopy & (txtShiftJisVert.Text & vbCrLf & vbCrLf)
        End If

        If chkJisData.Checked = True Then
            strCopy = strCopy & (txtJisData.Text & vbCrLf & vbCrLf)
        End If
        If chkJisVert.Checked = True Then
            strCopy = strCopy & (txtJisVert.Text & vbCrLf & vbCrLf)
        End If

        If chkEbcdicData.Checked = True Then
            strCopy = strCopy & (txtEbcdicData.Text & vbCrLf & vbCrLf)
        End If
        If chkEbcdicVert.Checked = True Then
            strCopy = strCopy & (txtEbcdicVert.Text & vbCrLf & vbCrLf)
        End If

        If chkJefData.Checked = True Then
            strCopy = strCopy & (txtJefData.Text & vbCrLf & vbCrLf)
        End If
        If chkJefVert.Checked = True Then
            strCopy = strCopy & (txtJefVert.Text & vbCrLf & vbCrLf)
        End If

        If chkUtf8Data.Checked = True Then
            strCopy = strCopy & (txtUtf8Data.Text & vbCrLf & vbCrLf)
        End If

        If chkUnicodeData.Checked = True Then
            strCopy = strCopy & (txtUnicodeData.Text & vbCrLf & vbCrLf & vbCrLf)
        End If

        If strCopy <> String.Empty Then
            Clipboard.Clear()
            Clipboard.SetText(strCopy)
        End If
    End Sub
    ''' <summary>
    ''' Closing raises FormClosing, which saves the settings.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' A double-click copies the field's whole text and sends focus back to the active input. An
    ''' empty field changes nothing, which also keeps Clipboard.SetText from receiving an empty
    ''' string. Each field's double-click handler below follows the same pattern.
    ''' </summary>
    Private Sub txtString_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtString.DoubleClick
        If txtString.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtString.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtShiftJisVert_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShiftJisVert.DoubleClick
        If txtShiftJisVert.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtShiftJisVert.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtJisVert_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJisVert.DoubleClick
        If txtJisVert.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtJisVert.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtEbcdicVert_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEbcdicVert.DoubleClick
        If txtEbcdicVert.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtEbcdicVert.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtJefVert_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJefVert.DoubleClick
        If txtJefVert.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtJefVert.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtShiftJisData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShiftJisData.DoubleClick
        If txtShiftJisData.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtShiftJisData.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtJisData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJisData.DoubleClick
        If txtJisData.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtJisData.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtEbcdicData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEbcdicData.DoubleClick
        If txtEbcdicData.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtEbcdicData.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtJefData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJefData.DoubleClick
        If txtJefData.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtJefData.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtUtf8Data_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtf8Data.DoubleClick
        If txtUtf8Data.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtUtf8Data.Text)
            setFocus()
        End If
    End Sub
    Private Sub txtUnicodeData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnicodeData.DoubleClick
        If txtUnicodeData.Text.Length <> 0 Then
            Clipboard.Clear()
            Clipboard.SetText(txtUnicodeData.Text)
            setFocus()
        End If
    End Sub

    ''' <summary>
    ''' The copy buttons reuse the double-click handlers and pass the button as sender; those
    ''' handlers never read sender or e.
    ''' </summary>
    Private Sub cmdCopyString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyString.Click
        txtString_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyShiftJisVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyShiftJisVert.Click
        txtShiftJisVert_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyJisVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyJisVert.Click
        txtJisVert_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyEbcdicVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyEbcdicVert.Click
        txtEbcdicVert_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyJefVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyJefVert.Click
        txtJefVert_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyShiftJisData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyShiftJisData.Click
        txtShiftJisData_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyJisData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyJisData.Click
        txtJisData_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyEbcdicData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyEbcdicData.Click
        txtEbcdicData_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyJefData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyJefData.Click
        txtJefData_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyUtf8Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyUtf8Data.Click
        txtUtf8Data_DoubleClick(sender, e)
    End Sub
    Private Sub cmdCopyUnicodeData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyUnicodeData.Click
        txtUnicodeData_DoubleClick(sender, e)
    End Sub
End Class
