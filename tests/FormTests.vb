Imports CHGHEX

''' <summary>
''' Drives frmCHGHEX as a user does: set the fields, click, read the fields and the status line.
''' Each test shows its own form over a settings file in a temporary XDG_DATA_HOME.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. ShowForm sets it and CloseForm disposes it and sets it to Nothing, so
    ''' Dispose can use Nothing to tell whether a form is still open.
    ''' </summary>
    Private frm As frmCHGHEX

    ''' <summary>
    ''' Runs once, before any test reads IniPath, so the settings path derived from XDG_DATA_HOME
    ''' points into a temporary folder; the process id in the name keeps separate runs apart.
    ''' </summary>
    Shared Sub New()
        Dim strData As String = Path.Combine(Path.GetTempPath(), "CHGHEX.Tests." & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(strData)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", strData)
    End Sub

    Private Shared ReadOnly Property IniPath As String
        Get
            ' The ini sits one folder above LocalUserAppDataPath; GetFullPath folds the "..", so
            ' the writes, reads and deletes all use one absolute path.
            Return Path.GetFullPath(Path.Combine(Application.LocalUserAppDataPath, "..", "CHGHEX.ini"))
        End Get
    End Property

    Private Sub ShowForm(Optional ByVal strIni As String = "")
        ' With no argument nothing is written, so the form starts from whatever ini an earlier
        ' step of the same test left, or from none.
        If strIni <> String.Empty Then File.WriteAllText(IniPath, strIni)
        frm = New frmCHGHEX
        frm.Show()
        ' Pumps the messages queued by Show before the test reads or clicks any control.
        Application.DoEvents()
    End Sub

    Private Sub CloseForm()
        ' The first test reads the ini as soon as this returns, so the settings must already be
        ' saved by the time Close and the DoEvents after it finish.
        frm.Close()
        Application.DoEvents()
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs after every test: it closes a form
    ''' that a failing assert left open and deletes the ini, so the next test starts from defaults.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then CloseForm()
        If File.Exists(IniPath) Then File.Delete(IniPath)
    End Sub

    Private Sub Convert(ByVal rbt As RadioButton, ByVal txt As TextBox, ByVal strInput As String)
        ' The radio button is clicked first because cmdEnter converts from whichever code is
        ' selected.
        rbt.PerformClick()
        txt.Text = strInput
        frm.cmdEnter.PerformClick()
    End Sub

    ''' <summary>A click on a check box as the user makes it: the box toggles, then Click is raised.</summary>
    Private Shared Sub ClickBox(ByVal chk As CheckBox)
        ' OnClick is protected, so it is called by reflection; it is looked up on Control, but
        ' Invoke dispatches to CheckBox's override, which toggles Checked before raising Click.
        ' Setting Checked alone would not raise Click.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(chk, {EventArgs.Empty})
    End Sub

    ''' <summary>A key pressed on the form (KeyPreview sends it to the form's KeyDown first).</summary>
    Private Sub Press(ByVal keyData As Keys)
        ' OnKeyDown is protected; invoking it on the form raises the form's KeyDown with the key
        ' and modifiers, with no focus or real keyboard needed.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(keyData)})
    End Sub

    ''' <summary>Real X key and mouse events (xdotool) sent while the form goes on processing messages.</summary>
    Private Shared Sub Xdotool(ByVal strArgs As String)
        Using prc As Process = Process.Start(New ProcessStartInfo("xdotool", strArgs) With {.UseShellExecute = False})
            ' Messages are pumped instead of calling WaitForExit because the form must keep
            ' handling the X events xdotool sends; the DoEvents after the loop handles those that
            ' arrived last.
            Do Until prc.HasExited
                Application.DoEvents()
            Loop
        End Using
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub StartRestoresAndSavesSettings()
        ' InputCode=2 pairs with rbtShiftJis in the assertions below.
        ShowForm("[CHGHEX]" & vbCrLf & "InputCode=2" & vbCrLf & "Escape=\u" & vbCrLf & "CopyString=1" & vbCrLf & "Top=300" & vbCrLf & "Left=120" & vbCrLf)
        Assert.Equal(New Drawing.Point(120, 300), frm.Location)
        Assert.True(frm.rbtShiftJis.Checked)
        Assert.Equal("\u", frm.txtEscape.Text)
        Assert.True(frm.chkString.Checked)
        Assert.False(frm.chkJefData.Checked)

        ' These changes exist only on the form, so the second ShowForm can see them only if
        ' closing wrote them to the ini.
        frm.chkJefData.Checked = True
        frm.chkShiftjisVert.Checked = True
        frm.chkChangeASCII.Checked = True
        frm.rbtJis.PerformClick()
        CloseForm()

        Dim strIni As String = File.ReadAllText(IniPath)
        Assert.Contains("CopyString=1", strIni)
        Assert.Contains("Escape=\u", strIni)
        Assert.Contains("Top=300", strIni)
        Assert.Contains("Left=120", strIni)

        ' No argument, so the ini saved by CloseForm is read back as it is.
        ShowForm()
        Assert.True(frm.rbtJis.Checked)
        Assert.Equal("\u", frm.txtEscape.Text)
        Assert.True(frm.chkString.Checked)
        Assert.True(frm.chkJefData.Checked)
        Assert.True(frm.chkShiftjisVert.Checked)
        Assert.True(frm.chkChangeASCII.Checked)
        CloseForm()

        ' An unusable position keeps the window centred.
        ShowForm("[CHGHEX]" & vbCrLf & "Top=abc" & vbCrLf & "Left=120" & vbCrLf)
        ' Top=abc cannot be used, so Left=120 is not applied either and the form is centred in the
        ' working area; for example, a 1920-wide area and a 600-wide form give Left 660.
        Assert.Equal((Screen.PrimaryScreen.WorkingArea.Width - frm.Width) \ 2, frm.Left)
    End Sub

    <Fact>
    Public Sub TextInputGivesEveryCode()
        ShowForm()
        Convert(frm.rbtString, frm.txtString, "亜あA")
        Assert.Equal("889F82A041", frm.txtShiftJisData.Text)
        ' The vertical form puts each byte's first hex digit on line one and its second digit on
        ' line two: 88 9F 82 A0 41 gives 898A4 over 8F201.
        Assert.Equal("898A4" & vbCrLf & "8F201", frm.txtShiftJisVert.Text)
        Assert.Equal("3021242241", frm.txtJisData.Text)
        Assert.Equal("48674481C1", frm.txtEbcdicData.Text)
        Assert.Equal("B0A1A4A2C1", frm.txtJefData.Text)
        Assert.Equal("E4BA9CE3818241", frm.txtUtf8Data.Text)
        ' With ASCII conversion off by default, A stays as the letter while 4E9C and 3042 are
        ' joined with the empty escape.
        Assert.Equal("4E9C3042A", frm.txtUnicodeData.Text)
        ' The length counts characters, 3 here, not bytes.
        Assert.Equal("3", frm.sbrLength.Text)
        Assert.Equal(String.Empty, frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub TextInputRules()
        ShowForm()
        frm.txtEscape.Text = "\u"
        ' ClickBox turns ASCII conversion on; the second ClickBox turns it off again, and cmdEnter
        ' re-converts the same text without a new Convert.
        ClickBox(frm.chkChangeASCII)
        Convert(frm.rbtString, frm.txtString, "Aあ")
        Assert.Equal("\u41\u3042", frm.txtUnicodeData.Text)
        ClickBox(frm.chkChangeASCII)
        frm.cmdEnter.PerformClick()
        Assert.Equal("A\u3042", frm.txtUnicodeData.Text)

        ' Table lookups find the exact character (ン, ー and 々 are missed by culture-sensitive search under Mono).
        Convert(frm.rbtString, frm.txtString, "コンピューター々")
        ' ー appears twice and maps to 4358 in EBCDIC and A1BC in JEF both times; 々 gives 445D and
        ' A1B9.
        Assert.Equal("438A43BD43D64354435843914358445D", frm.txtEbcdicData.Text)
        Assert.Equal("A5B3A5F3A5D4A5E5A1BCA5BFA1BCA1B9", frm.txtJefData.Text)

        ' 丂 is in no table.
        Convert(frm.rbtString, frm.txtString, "丂A")
        ' The unmappable character is dropped from every output rather than replaced, and only the
        ' status line reports it.
        Assert.Equal("41", frm.txtShiftJisData.Text)
        Assert.Equal("C1", frm.txtEbcdicData.Text)
        Assert.Equal("C1", frm.txtJefData.Text)
        Assert.Equal("変換できない文字が入力されました。", frm.sbrStatus.Text)

        ' A tab keeps its leading zero, and a literal ? keeps its 3F.
        Convert(frm.rbtString, frm.txtString, "?丂" & vbTab & "A?")
        ' The tab is 09 with its leading zero, and both literal ? characters stay 3F while the
        ' unmappable 丂 between them is dropped; UTF-8 can encode 丂 and keeps it as E4B882.
        Assert.Equal("3F09413F", frm.txtShiftJisData.Text)
        Assert.Equal("3F09413F", frm.txtJisData.Text)
        Assert.Equal("3FE4B88209413F", frm.txtUtf8Data.Text)
    End Sub

    <Fact>
    Public Sub ShiftJisInput()
        ShowForm()
        ' Spaces and lowercase hex are accepted; the bytes group as 889F, 82A0 and 41 whatever the
        ' spacing.
        Convert(frm.rbtShiftJis, frm.txtShiftJisData, "88 9f 82a0 41")
        Assert.Equal("亜あA", frm.txtString.Text)
        Assert.Equal("3021242241", frm.txtJisData.Text)
        Assert.Equal("E4BA9CE3818241", frm.txtUtf8Data.Text)
        Assert.Equal(String.Empty, frm.sbrStatus.Text)

        ' Five digits are rejected as a whole: the text stays empty instead of showing the
        ' decodable 889F.
        Convert(frm.rbtShiftJis, frm.txtShiftJisData, "889F8")
        Assert.Equal(String.Empty, frm.txtString.Text)
        Assert.Equal("変換できないコードが入力されました。", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub JisInput()
        ShowForm()
        Convert(frm.rbtJis, frm.txtJisData, "3021 2422")
        Assert.Equal("亜あ", frm.txtString.Text)
        Assert.Equal("889F82A0", frm.txtShiftJisData.Text)
        ' Only the [JIS] tag at the start of the status line is checked.
        Assert.StartsWith("[JIS] ", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub EbcdicInput()
        ShowForm()
        ' 4040 decodes to the full-width space and a lone 40 to an ASCII space, so the text ends
        ' with a half-width space; in JEF the full-width space becomes A1A1.
        Convert(frm.rbtEbcdic, frm.txtEbcdicData, "4867 4040 45FE C1 40")
        Assert.Equal("亜　多A ", frm.txtString.Text)
        Assert.Equal("B0A1A1A1C2BFC140", frm.txtJefData.Text)
        Assert.StartsWith("[EBCDIC] ", frm.sbrStatus.Text)

        ' The text gives the same codes back, also for the last cell of a row (45FE).
        Convert(frm.rbtString, frm.txtString, frm.txtString.Text)
        Assert.Equal("4867404045FEC140", frm.txtEbcdicData.Text)

        ' C1 still decodes to A, and the trailing FF is reported. An odd-length Shift JIS input,
        ' by contrast, shows nothing.
        Convert(frm.rbtEbcdic, frm.txtEbcdicData, "C1FF")
        Assert.Equal("A", frm.txtString.Text)
        Assert.Equal("変換できないコードが入力されました。", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub JefInput()
        ShowForm()
        Convert(frm.rbtJef, frm.txtJefData, "B0A1C1")
        Assert.Equal("亜A", frm.txtString.Text)
        Assert.Equal("4867C1", frm.txtEbcdicData.Text)
        Assert.StartsWith("[JEF] ", frm.sbrStatus.Text)

        ' Shift JIS leads 9E and 9F come before the gap at A0; a letter and a lowercase letter stay two bytes.
        Assert.Equal("9E409FFC", jefToShiftjis("DBA1DEFE"))
        Assert.Equal("4161", jefToShiftjis(stringToJef("Aa")))
    End Sub

    <Fact>
    Public Sub Utf8Input()
        ShowForm()
        ' Mixes three-, two- and four-byte sequences; the four-byte one becomes the UTF-16
        ' surrogate pair D83D DE00.
        Convert(frm.rbtUtf8, frm.txtUtf8Data, "e38182CE91F09F9880")
        Assert.Equal("あΑ" & ChrW(&HD83D) & ChrW(&HDE00), frm.txtString.Text)
        ' Only あ and Α have Shift JIS codes; the fourth character is dropped.
        Assert.Equal("82A0839F", frm.txtShiftJisData.Text)
        Assert.Equal("サロゲートペアを含む", frm.sbrSurrogate.Text)

        ' 80 is a stray continuation byte: it is skipped, 41 still decodes to A, and the bad code
        ' is reported.
        Convert(frm.rbtUtf8, frm.txtUtf8Data, "8041")
        Assert.Equal("A", frm.txtString.Text)
        Assert.Equal("変換できないコードが入力されました。", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub UnicodeInput()
        ShowForm()
        frm.txtEscape.Text = "\u"
        Convert(frm.rbtUnicode, frm.txtUnicodeData, "\u3042\u4E9C")
        Assert.Equal("あ亜", frm.txtString.Text)
        Assert.Equal("82A0889F", frm.txtShiftJisData.Text)

        frm.txtEscape.Text = String.Empty
        ' With no escape the whole field is one code point; the five-digit 1F600 becomes a
        ' surrogate pair and four UTF-8 bytes.
        Convert(frm.rbtUnicode, frm.txtUnicodeData, "1F600")
        Assert.Equal(ChrW(&HD83D) & ChrW(&HDE00), frm.txtString.Text)
        Assert.Equal("F09F9880", frm.txtUtf8Data.Text)
        Assert.Equal("サロゲートペアを含む", frm.sbrSurrogate.Text)

        ' G is not a hex digit, so nothing converts and the status line states the accepted 4 to 6
        ' digit range.
        Convert(frm.rbtUnicode, frm.txtUnicodeData, "30G")
        Assert.Equal(String.Empty, frm.txtString.Text)
        Assert.Equal("▲エスケープしない場合、Unicodeは4～6桁の16進数(0000-1FFFFF)を指定してください", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub ChoosingTheInputCode()
        ' Fields that take no input are painted this pale yellow; the selected code's data and
        ' vertical fields turn white and get tab stops.
        Dim VERY_LIGHT_YELLOW As Drawing.Color = Drawing.Color.FromArgb(255, 255, 192)
        ShowForm()
        frm.rbtEbcdic.PerformClick()
        Assert.Equal(Drawing.Color.White, frm.txtEbcdicData.BackColor)
        Assert.Equal(Drawing.Color.White, frm.txtEbcdicVert.BackColor)
        Assert.True(frm.txtEbcdicData.TabStop)
        Assert.Equal(VERY_LIGHT_YELLOW, frm.txtString.BackColor)
        Assert.False(frm.txtString.TabStop)
        Assert.Equal(VERY_LIGHT_YELLOW, frm.txtEscape.BackColor)
        Assert.True(frm.cmdVertPaste.Enabled)

        ' Switching codes turns the previous input field yellow again, and vertical paste is
        ' enabled for EBCDIC but not for UTF-8.
        frm.rbtUtf8.PerformClick()
        Assert.Equal(Drawing.Color.White, frm.txtUtf8Data.BackColor)
        Assert.Equal(VERY_LIGHT_YELLOW, frm.txtEbcdicData.BackColor)
        Assert.False(frm.cmdVertPaste.Enabled)
    End Sub

    <Fact>
    Public Sub VerticalPaste()
        ShowForm()
        frm.rbtShiftJis.PerformClick()
        ' Two lines of first and second digits, with spaces and a trailing line break allowed,
        ' paste as 889F82A041.
        Clipboard.SetText("898A 4" & vbCrLf & "8F20 1" & vbCrLf)
        frm.cmdVertPaste.PerformClick()
        Assert.Equal("889F82A041", frm.txtShiftJisData.Text)
        Assert.Equal("亜あA", frm.txtString.Text)

        ' A single line is not a vertical pair, so the paste is refused and reported.
        Clipboard.SetText("889F")
        frm.cmdVertPaste.PerformClick()
        Assert.Equal("▲貼り付けることができない形式です。", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub Copy()
        ShowForm()
        Convert(frm.rbtString, frm.txtString, "亜")
        frm.cmdCopyJisData.PerformClick()
        Assert.Equal("3021", Clipboard.GetText())

        ' Each checked field is copied followed by two line breaks, so the clipboard holds 亜 and
        ' then E4BA9C.
        ClickBox(frm.chkString)
        ClickBox(frm.chkUtf8Data)
        ' Ctrl+C as a user presses it, with the focus in the input field.
        Xdotool("search --name ^CHGHEX$ windowfocus --sync key ctrl+c")
        Assert.Equal("亜" & vbCrLf & vbCrLf & "E4BA9C" & vbCrLf & vbCrLf, Clipboard.GetText())

        ' chkCopyAll checks every copy box, including the two that are already checked.
        ClickBox(frm.chkCopyAll)
        For Each chk As CheckBox In {frm.chkString, frm.chkShiftjisData, frm.chkShiftjisVert, frm.chkJisData, frm.chkJisVert,
                                     frm.chkEbcdicData, frm.chkEbcdicVert, frm.chkJefData, frm.chkJefVert, frm.chkUtf8Data, frm.chkUnicodeData}
            Assert.True(chk.Checked, chk.Name)
        Next
    End Sub

    <Fact>
    Public Sub OnlyTheInputFieldTakesTyping()
        ShowForm()
        Convert(frm.rbtString, frm.txtString, "亜")
        For Each txt As TextBox In {frm.txtJisData, frm.txtString}
            ' A click into the field, then keys typed.
            Dim pt As Drawing.Point = frm.PointToClient(txt.PointToScreen(New Drawing.Point(txt.Width - 6, txt.Height \ 2)))
            Xdotool(String.Format("search --name ^CHGHEX$ windowfocus --sync mousemove --window %1 {0} {1} click 1 type 99", pt.X, pt.Y))
        Next
        ' The JIS field ignores the typed 99, while the text field appends it after its last
        ' character.
        Assert.Equal("3021", frm.txtJisData.Text)
        Assert.EndsWith("99", frm.txtString.Text)
    End Sub

    <Fact>
    Public Sub Clear()
        ShowForm()
        Convert(frm.rbtString, frm.txtString, "亜")
        ' Clear empties every field and puts the key help back in the status line.
        frm.cmdClear.PerformClick()
        For Each txt As TextBox In {frm.txtString, frm.txtShiftJisData, frm.txtShiftJisVert, frm.txtJisData, frm.txtJisVert, frm.txtEbcdicData,
                                    frm.txtEbcdicVert, frm.txtJefData, frm.txtJefVert, frm.txtUtf8Data, frm.txtUnicodeData}
            Assert.Equal(String.Empty, txt.Text)
        Next
        Assert.Equal("[F1] バージョン情報/[Ctrl]+C コピー/[Ctrl]+P 画面印刷", frm.sbrStatus.Text)
    End Sub

    <Fact>
    Public Sub TextNotices()
        ShowForm()
        ' The combining voiced mark U+3099 does not add to the length, so the count is 2 and the
        ' combining notice is shown.
        Convert(frm.rbtString, frm.txtString, "か" & ChrW(&H3099) & "逢")
        Assert.Equal("2", frm.sbrLength.Text)
        Assert.Equal("結合文字を含む", frm.sbrSurrogate.Text)
        Assert.Equal("▼JIS X 0213:2004で字形変更された文字があります。", frm.lblJIS2004.Text)

        Convert(frm.rbtString, frm.txtString, "逢" & ChrW(&H4FF1))
        ' When both kinds of character are present, both notices appear together in this order.
        Assert.Equal("▼JIS X 0213:2004で字形変更された文字があります。▼JIS X 0213:2004で追加された文字があります(変換できません)。", frm.lblJIS2004.Text)
    End Sub

    <Fact>
    Public Sub VersionDialog()
        Dim strShown As String = String.Empty
        ' F1 opens the about box modally, so Press returns only after the box closes; the timer
        ' ticks inside that dialog's message loop, reads its labels and clicks OK.
        Dim tmr As New Timer With {.Interval = 100}
        ShowForm()
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is frmAbout Then
                                         tmr.Stop()
                                         strShown = CType(f, frmAbout).lblProductName.Text & " " & CType(f, frmAbout).lblVersion.Text
                                         CType(f, frmAbout).cmdOK.PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Press(Keys.F1)
        tmr.Dispose()
        ' The expected text is the assembly's version string, the value the about box takes from
        ' My.Application.Info.
        Assert.Equal("CHGHEX Version " & GetType(frmCHGHEX).Assembly.GetName().Version.ToString, strShown)
    End Sub

    <Fact>
    Public Sub ScreenPrint()
        Dim strOut As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Ctrl+P prints to the default printer, which must write PDFs into the PDF folder under
        ' the user profile; the count before printing is compared with the count after.
        Dim intBefore As Integer = If(Directory.Exists(strOut), Directory.GetFiles(strOut, "*.pdf").Length, 0)
        ShowForm()
        Press(Keys.Control Or Keys.P)
        ' Polls once a second for up to 60 seconds, because the file may be written only after the
        ' key handler returns.
        For i As Integer = 1 To 60
            If Directory.Exists(strOut) AndAlso Directory.GetFiles(strOut, "*.pdf").Length > intBefore Then Exit For
            Threading.Thread.Sleep(1000)
        Next
        Assert.Equal(intBefore + 1, Directory.GetFiles(strOut, "*.pdf").Length)
    End Sub
End Class
