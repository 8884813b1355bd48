Imports CHGHEX

''' <summary>
''' Drives frmCHGHEX as a user does: set the fields, click, read the fields and the status line.
''' Each test shows its own form over a settings file in a temporary XDG_DATA_HOME.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private frm As frmCHGHEX

    Shared Sub New()
        Dim strData As String = Path.Combine(Path.GetTempPath(), "CHGHEX.Tests." & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(strData)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", strData)
    End Sub

    Private Shared ReadOnly Property IniPath As String
        Get
            Return Path.GetFullPath(Path.Combine(Application.LocalUserAppDataPath, "..", "CHGHEX.ini"))
        End Get
    End Property

    Private Function ShowForm(Optional ByVal strIni As String = "") As frmCHGHEX
        If strIni <> String.Empty Then File.WriteAllText(IniPath, strIni)
        frm = New frmCHGHEX
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Sub CloseForm()
        frm.Close()
        Application.DoEvents()
        frm.Dispose()
        frm = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then CloseForm()
        If File.Exists(IniPath) Then File.Delete(IniPath)
    End Sub

    Private Sub Convert(ByVal rbt As RadioButton, ByVal txt As TextBox, ByVal strInput As String)
        rbt.PerformClick()
        txt.Text = strInput
        frm.cmdEnter.PerformClick()
    End Sub

    <Fact>
    Public Sub StartRestoresAndSavesSettings()
        ShowForm("[CHGHEX]" & vbCrLf & "InputCode=2" & vbCrLf & "Escape=\u" & vbCrLf & "CopyString=1" & vbCrLf)
        Assert.True(frm.rbtShiftJis.Checked)
        Assert.Equal("\u", frm.txtEscape.Text)
        Assert.True(frm.chkString.Checked)
        Assert.False(frm.chkJefData.Checked)

        frm.chkJefData.Checked = True
        frm.chkChangeASCII.Checked = True
        frm.rbtJis.PerformClick()
        CloseForm()

        Dim strIni As String = File.ReadAllText(IniPath)
        Assert.Contains("CopyString=1", strIni)
        Assert.Contains("Escape=\u", strIni)

        ShowForm()
        Assert.True(frm.rbtJis.Checked)
        Assert.Equal("\u", frm.txtEscape.Text)
        Assert.True(frm.chkString.Checked)
        Assert.True(frm.chkJefData.Checked)
        Assert.True(frm.chkChangeASCII.Checked)
    End Sub

    <Fact>
    Public Sub TextInputGivesEveryCode()
        ShowForm()
        Convert(frm.rbtString, frm.txtString, "亜あA")
        Assert.Equal("889F82A041", frm.txtShiftJisData.Text)
        Assert.Equal("898A4" & vbCrLf & "8F201", frm.txtShiftJisVert.Text)
        Assert.Equal("3021242241", frm.txtJisData.Text)
        Assert.Equal("48674481C1", frm.txtEbcdicData.Text)
        Assert.Equal("B0A1A4A2C1", frm.txtJefData.Text)
        Assert.Equal("E4BA9CE3818241", frm.txtUtf8Data.Text)
        Assert.Equal("4E9C3042A", frm.txtUnicodeData.Text)
        Assert.Equal("3", frm.sbrLength.Text)
        Assert.Equal(String.Empty, frm.sbrStatus.Text)
    End Sub
End Class
