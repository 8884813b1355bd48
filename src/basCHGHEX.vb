''' <summary>
''' Converts between text and hex-digit strings in Shift JIS, JIS, EBCDIC, JEF and UTF-8, and also
''' converts directly between some of these codes. Byte output is hex text, two digits per byte.
''' Decoders walk their input two or four digits at a time, and several first strip everything but
''' hex digits with cleanData. EBCDIC and JEF work reads the three shared table fields, which must
''' be filled before those functions run. Single-byte codes pivot through a character: rows 0 to 2
''' of the single-byte table give EBCDIC, rows 3 to 5 give Shift JIS. Unmappable or malformed input
''' sets the shared blnError flag.
''' </summary>
Module basCHGHEX
    ' EBCDIC(基本語)の変換テーブル
    Public EBCDIC_DBCS_TABLE As String
    ''' <summary>
    ''' Six rows compared position by position. Row 0 holds characters, and rows 1 and 2 hold the
    ''' first and second hex digit of each character's EBCDIC code. Row 3 holds characters, and rows
    ''' 4 and 5 hold the first and second hex digit of each character's Shift JIS code. Rows 3 to 5
    ''' also serve as the list of single bytes that shiftjisToString accepts.
    ''' </summary>
    Public EBCDIC_SBCS_TABLE() As String
    ''' <summary>
    ''' Three rows. Row 0 holds characters. For the character at position p, positions 2p-1 and 2p
    ''' of row 1 hold the first hex digit of its two bytes, and the same positions of row 2 hold the
    ''' second digit.
    ''' </summary>
    Public JEF_DBCS_TABLE() As String
    ''' <summary>
    ''' Set to True when a conversion here meets input it cannot convert. No code in this module
    ''' sets it back to False, so a caller must clear it before a call to learn whether that call
    ''' failed.
    ''' </summary>
    Public blnError As Boolean
    ''' <summary>
    ''' Code pages 932 and 50220 come from System.Text.Encoding.CodePages, so they are the same on
    ''' every runtime. Mono's own code page 932 throws on a surrogate pair at the end of the text.
    ''' </summary>
    Sub New()
        ' A module's Sub New is its shared constructor, so this runs once, before the first access
        ' to any member and so before any GetEncoding call below. Without the provider,
        ' GetEncoding(932) and GetEncoding(50220) can throw on runtimes that do not include these
        ' code pages.
        System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)
    End Sub
    ' 文字列をShift JISに変換する関数
    Public Function stringToShiftjis(ByVal strString As String) As String
        Dim bytBytesShiftjis() As Byte
        Dim strShiftjis As String = String.Empty, strTempShiftjis As String = String.Empty
        Dim intLoop1 As Integer = 0
        Dim bytNoQuestion() As Byte, intNoQuestion As Integer = 0

        ' Code page 932 writes 3F for a character it cannot map, as for a literal ?. A 3F byte that
        ' the same text without its ? also holds at this point is such a character, so it is dropped
        ' and flagged.
        bytBytesShiftjis = System.Text.Encoding.GetEncoding(932).GetBytes(strString)
        ' Removing every ? keeps the two byte arrays aligned on unmappable characters: each such
        ' character gives 3F in both arrays, while a literal ? gives 3F only in the first. Shift
        ' JIS never uses 3F as a second byte, so any 3F here is a whole character.
        bytNoQuestion = System.Text.Encoding.GetEncoding(932).GetBytes(strString.Replace("?", String.Empty))
        For intLoop1 = 0 To UBound(bytBytesShiftjis)
            If Hex(bytBytesShiftjis(intLoop1)) = "3F" AndAlso intNoQuestion <= UBound(bytNoQuestion) AndAlso bytNoQuestion(intNoQuestion) = &H3F Then
                intNoQuestion = intNoQuestion + 1
                strShiftjis = strShiftjis & String.Empty
                blnError = True
            Else
                ' intNoQuestion advances for every byte that is not 3F, and for a 3F only in the
                ' branch above. For a?b the bytes are 61 3F 62 and the shortened ones are 61 62.
                ' The 3F meets 62, so it is kept, and the result is 613F62.
                If Hex(bytBytesShiftjis(intLoop1)) <> "3F" Then intNoQuestion = intNoQuestion + 1
                ' A byte below 10 hex keeps its leading zero.
                strTempShiftjis = Right("0" & Hex(bytBytesShiftjis(intLoop1)), 2)
                strShiftjis = strShiftjis & strTempShiftjis
            End If
        Next intLoop1
        stringToShiftjis = strShiftjis
    End Function
    ' 文字列をJISに変換する関数
    Public Function stringToJis(ByVal strString As String) As String
        Dim bytBytesJis() As Byte
        Dim strJis As String = String.Empty, strTempJis As String = String.Empty
        Dim intLoop1 As Integer = 0, intLoop2 As Integer = 0

        For intLoop1 = 1 To Len(strString)
            ' Each character is encoded on its own, so a non-ASCII character comes back wrapped in
            ' escape sequences that switch into its character set and back.
            bytBytesJis = System.Text.Encoding.GetEncoding(50220).GetBytes(Mid(strString, intLoop1, 1))

            For intLoop2 = 0 To UBound(bytBytesJis)
                ' Only a lone 3F byte from a character other than ? counts as unmappable. A 3F
                ' inside a two-byte JIS code is kept.
                If intLoop2 = 0 And UBound(bytBytesJis) = 0 And Hex(bytBytesJis(intLoop2)) = "3F" And Mid(strString, intLoop1, 1) <> "?" Then
                    strJis = strJis & String.Empty
                    blnError = True
                Else
                    strTempJis = Right("0" & Hex(bytBytesJis(intLoop2)), 2)
                    strJis = strJis & strTempJis
                End If
            Next intLoop2
        Next intLoop1

        intLoop1 = 1
        stringToJis = String.Empty
        ' Walks the hex text two digits at a time and drops the listed escape sequences, each of
        ' which starts with 1B, so only code bytes remain. Because the step is two digits, a
        ' sequence is matched only on a byte boundary. A character encoded as 1B2442 xx yy 1B2842
        ' leaves only xxyy.
        Do
            If intLoop1 > Len(strJis) Then
                Exit Do
            ElseIf intLoop1 + 5 <= Len(strJis) Then
                If Mid(strJis, intLoop1, 8) = "1B242844" Or _
                   Mid(strJis, intLoop1, 8) = "1B242850" Then
                    intLoop1 = intLoop1 + 8
                ElseIf Mid(strJis, intLoop1, 6) = "1B2842" Or _
                       Mid(strJis, intLoop1, 6) = "1B2849" Or _
                       Mid(strJis, intLoop1, 6) = "1B2440" Or _
                       Mid(strJis, intLoop1, 6) = "1B2442" Or _
                       Mid(strJis, intLoop1, 6) = "1B2640" Then
                    intLoop1 = intLoop1 + 6
                Else
                    stringToJis = stringToJis & Mid(strJis, intLoop1, 2)
                    intLoop1 = intLoop1 + 2
                End If
            Else
                stringToJis = stringToJis & Mid(strJis, intLoop1, 2)
                intLoop1 = intLoop1 + 2
            End If
        Loop
    End Function
    ' 文字列をEBCDICに変換する関数
    Public Function stringToEbcdic(ByVal strString As String) As String
        Dim intJis As Integer, intEbcdic1 As Integer, intEbcdic2 As Integer
        Dim strEbcdic As String = String.Empty, strTempEbcdic As String = String.Empty
        Dim intLoop1 As Integer = 0


        For intLoop1 = 1 To Len(strString)
            ' 漢字の場合
            intJis = EBCDIC_DBCS_TABLE.IndexOf(Mid(strString, intLoop1, 1), StringComparison.Ordinal) + 1
            ' The character's 1-based position in the table decides its code. Position 11971 is
            ' the last cell, which the formulas below turn into 7FFE: 63 lead bytes times 190
            ' trail bytes, plus the offset of one. A character found beyond that position goes to
            ' the single-byte path.
            If intJis > 0 And intJis <= 11971 Then
                ' Each row of the double-byte table holds 190 cells (trails 41 to FE), and lead 41
                ' starts at position 2. For example, position 192 gives (192 - 2) \ 190 + 65 = 66
                ' (42) and (192 - 2) mod 190 + 65 = 65 (41), which is code 4241.
                intEbcdic1 = (intJis - 2) \ 190 + 65
                intEbcdic2 = (intJis - 2) Mod 190 + 65
                strTempEbcdic = Hex(intEbcdic1) & Hex(intEbcdic2)
                ' Both operators truncate toward zero, so position 1 gives (-1) \ 190 + 65 = 65
                ' and (-1) Mod 190 + 65 = 64. The code 4140 comes out and is written as 4040
                ' instead.
                If strTempEbcdic = "4140" Then strTempEbcdic = "4040"

                strEbcdic = strEbcdic & strTempEbcdic
            Else
                ' A half-width space is fixed as 40 and is never looked up in a table.
                If Mid(strString, intLoop1, 1) = Space(1) Then
                    strTempEbcdic = "40"
                Else
                    ' The code is built from one digit of row 1 and one digit of row 2 at the
                    ' character's position. A character missing from row 0 adds nothing and sets
                    ' blnError.
                    intJis = EBCDIC_SBCS_TABLE(0).IndexOf(Mid(strString, intLoop1, 1), StringComparison.Ordinal)
                    If intJis >= 0 Then
                        strTempEbcdic = Mid(EBCDIC_SBCS_TABLE(1), intJis + 1, 1) & Mid(EBCDIC_SBCS_TABLE(2), intJis + 1, 1)
                    Else
                        strTempEbcdic = String.Empty
                        blnError = True
                    End If
                End If
                strEbcdic = strEbcdic & strTempEbcdic
            End If
        Next intLoop1
        stringToEbcdic = strEbcdic
    End Function
    ' 文字列をJEFに変換する関数
    Public Function stringToJef(ByVal strString As String) As String
        Dim intJis As Integer
        Dim strJef As String = String.Empty, strTempJef As String = String.Empty
        Dim intLoop1 As Integer = 0

        stringToJef = String.Empty
        For intLoop1 = 1 To Len(strString)
            ' 空白の場合
            If Mid(strString, intLoop1, 1) = Space(1) Then
                strJef = strJef & "40"
            Else
                intJis = JEF_DBCS_TABLE(0).IndexOf(Mid(strString, intLoop1, 1), StringComparison.Ordinal) + 1
                ' 漢字の場合
                If intJis > 0 Then
                    ' For the character at position p, row 1 then row 2 at position 2p-1 form the
                    ' first byte, and row 1 then row 2 at position 2p form the second. For p = 3
                    ' these are positions 5 and 6, the same cells that jefToString matches at
                    ' search index 5.
                    strJef = strJef & Mid(JEF_DBCS_TABLE(1), intJis * 2 - 1, 1) & Mid(JEF_DBCS_TABLE(2), intJis * 2 - 1, 1) & Mid(JEF_DBCS_TABLE(1), intJis * 2, 1) & Mid(JEF_DBCS_TABLE(2), intJis * 2, 1)
                Else
                    If Mid(strString, intLoop1, 1) = Space(1) Then
                        strTempJef = "40"
                    Else
                        ' A character that is not in the JEF table falls back to the EBCDIC
                        ' single-byte rows, exactly as in stringToEbcdic.
                        intJis = EBCDIC_SBCS_TABLE(0).IndexOf(Mid(strString, intLoop1, 1), StringComparison.Ordinal)
                        If intJis >= 0 Then
                            strTempJef = Mid(EBCDIC_SBCS_TABLE(1), intJis + 1, 1) & Mid(EBCDIC_SBCS_TABLE(2), intJis + 1, 1)
                        Else
                            strTempJef = String.Empty
                            blnError = True
                        End If
                    End If
                    strJef = strJef & strTempJef
                End If
            End If
        Next intLoop1
        stringToJef = strJef
    End Function
    ' シフトJIS(JIS基本コード)からJEFへの変換関数
    Public Function shiftjisHexToJef(ByVal strString As String) As String
        Dim strTemp As String = String.Empty
        Dim intLoop1 As Integer = 0, intInput1 As Integer = 0, intInput2 As Integer = 0

        shiftjisHexToJef = String.Empty
        ' An odd digit count cannot be whole bytes, so the result is empty. The input does not go
        ' through cleanData, so it must already be bare hex digits.
        If Len(strString) Mod 2 <> 0 Then
            blnError = True
            Exit Function
        End If
        Do
            If intLoop1 + 1 > Len(strString) Then
                Exit Do
            ElseIf intLoop1 + 3 <= Len(strString) Then
                Try
                    intInput1 = Convert.ToInt32(Mid(strString, intLoop1 + 1, 2), 16)
                    intInput2 = Convert.ToInt32(Mid(strString, intLoop1 + 3, 2), 16)
                    ' Turns the Shift JIS pair into a JIS row and cell. For 889F, the lead 136 is
                    ' at most 159, so 136 - 113 = 23, and doubling and adding one gives 47. The
                    ' trail 159 drops to 158, which reaches 158, so it becomes 33 and the row
                    ' becomes 48. That is 30 21, which adds 128 to each byte and is written as
                    ' B0A1.
                    If intInput1 <= 159 Then
                        intInput1 = intInput1 - 113
                    Else
                        intInput1 = intInput1 - 177
                    End If
                    intInput1 = intInput1 * 2
                    intInput1 = intInput1 + 1
                    If intInput2 >= 127 Then intInput2 = intInput2 - 1
                    If intInput2 >= 158 Then
                        intInput2 = intInput2 - 125
                        intInput1 = intInput1 + 1
                    Else
                        intInput2 = intInput2 - 31
                    End If
                    ' Both values must fall in 21 to 7E. Otherwise only the first byte is taken as
                    ' a single byte, and the next byte is tried again as a lead. For 4142 the row
                    ' is (65 - 113) * 2 + 1 = -95, so 41 alone goes to shiftjisToEbcdicSbcs.
                    If intInput1 >= 33 And intInput1 <= 126 And _
                            intInput2 >= 33 And intInput2 <= 126 Then
                        intInput1 = intInput1 + 128
                        intInput2 = intInput2 + 128
                        strTemp = strTemp & Hex(intInput1) & Hex(intInput2)
                        intLoop1 = intLoop1 + 4
                    Else
                        strTemp = strTemp & shiftjisToEbcdicSbcs(Mid(strString, intLoop1 + 1, 2))
                        intLoop1 = intLoop1 + 2
                    End If
                Catch ex As Exception
                    blnError = True
                    Exit Function
                End Try
            ElseIf intLoop1 + 1 <= Len(strString) Then
                strTemp = strTemp & shiftjisToEbcdicSbcs(Mid(strString, intLoop1 + 1, 2))
                intLoop1 = intLoop1 + 2
            End If
        Loop
        shiftjisHexToJef = strTemp
    End Function
    ''' <summary>
    ''' Writes each UTF-8 byte of the text as two uppercase hex digits; for example, é gives C3A9.
    ''' An empty string gives an empty result.
    ''' </summary>
    Public Function stringToUtf8(ByVal strString As String) As String
        Dim bytBytesUtf8() As Byte
        Dim strUtf8 As String = String.Empty, strTempUtf8 As String = String.Empty
        Dim intLoop1 As Integer = 0

        bytBytesUtf8 = System.Text.Encoding.UTF8.GetBytes(strString)
        For intLoop1 = 0 To UBound(bytBytesUtf8)
            strTempUtf8 = Right("0" & Hex(bytBytesUtf8(intLoop1)), 2)
            strUtf8 = strUtf8 & strTempUtf8
        Next intLoop1
        stringToUtf8 = strUtf8
    End Function
    ' シフトJISデータから文字列への変換関数
    Public Function shiftjisToString(ByVal strShiftjisData As String) As String
        Dim intLoop1 As Integer = 0
        Dim strTempShiftjis As String = String.Empty
        Dim strCleaned As String

        shiftjisToString = String.Empty
        ' Spaces, line breaks and any other non-hex characters are removed first and lower-case
        ' digits are raised, so the pairing below works on bare digits.
        strCleaned = cleanData(strShiftjisData)
        If Len(strCleaned) Mod 2 <> 0 Then
            blnError = True
            Exit Function
        End If
        Do
            If intLoop1 + 1 > Len(strCleaned) Then
                Exit Do
            Else
                Try
                    ' Chr makes one character from the next four digits, or from two when only two
                    ' remain. The tests below decide how many of those digits the character stands
                    ' for.
                    strTempShiftjis = Chr(System.Convert.ToInt32(Mid(strCleaned, intLoop1 + 1, 4), 16))
                    ' A character that code page 932 writes in two bytes consumes four digits.
                    ' Otherwise the character is kept only if row 3 of the single-byte table lists
                    ' it, and it consumes two digits. Anything else skips two digits and sets
                    ' blnError.
                    If System.Text.Encoding.GetEncoding(932).GetByteCount(strTempShiftjis) = 2 Then
                        shiftjisToString = shiftjisToString & strTempShiftjis
                        intLoop1 = intLoop1 + 4
                    ElseIf EBCDIC_SBCS_TABLE(3).IndexOf(strTempShiftjis, StringComparison.Ordinal) >= 0 Then
                        shiftjisToString = shiftjisToString & strTempShiftjis
                        intLoop1 = intLoop1 + 2
                    Else
                        intLoop1 = intLoop1 + 2
                        blnError = True
                    End If
                Catch ex As Exception
                    ' The return value is built up as the loop runs, so a failure here returns the
                    ' text decoded so far.
                    blnError = True
                    Exit Function
                End Try
            End If
        Loop
    End Function
    ' JISデータから文字列への変換関数
    Public Function jisToShiftjis(ByVal strJisData As String) As String
        Dim intLoop1 As Integer = 0, strTempJis1 As String = String.Empty
        Dim strTempJis As String = String.Empty, strCleaned As String
        Dim strHex1 As String, strHex2 As String, strBits As String

        jisToShiftjis = String.Empty
        strCleaned = cleanData(strJisData)
        If Len(strCleaned) Mod 2 <> 0 Then
            blnError = True
            Exit Function
        End If
        Do
            If intLoop1 + 1 > Len(strCleaned) Then
                Exit Do
            ElseIf intLoop1 + 4 <= Len(strCleaned) Then
                Try
                    strHex1 = Mid(strCleaned, intLoop1 + 1, 2)
                    strHex2 = Mid(strCleaned, intLoop1 + 3, 2)
                    ' The JIS lead minus 33 is written as eight binary digits. Its last bit picks
                    ' the trail formula, and its upper seven bits plus 129 (or plus 193 from 31
                    ' upward) give the Shift JIS lead.
                    strHex1 = Hex(CLng("&H" & strHex1) - 33)
                    strBits = CDbl(System.Convert.ToString(System.Convert.ToInt32(strHex1, 16), 2)).ToString("00000000")
                    strTempJis1 = Mid(strBits, 8, 1)
                    strHex1 = System.Convert.ToInt32(Mid(strBits, 1, 7), 2).ToString("X")
                    ' For JIS 3021, 48 - 33 = 15 is 00001111. The last bit is 1 and the upper bits
                    ' are 7, so the lead is 7 + 129 = 136 (88). A last bit of 1 adds 126 to the
                    ' trail, giving 33 + 126 = 159 (9F), so the result is 889F.
                    Select Case CLng("&H" & strHex1)
                        Case 0 To 30
                            strHex1 = Hex(CLng("&H" & strHex1) + 129)
                        Case Else
                            strHex1 = Hex(CLng("&H" & strHex1) + 193)
                    End Select
                    ' When the last bit is 0, the trail gains 31, plus one more when the sum falls
                    ' outside 64 to 126. For JIS 2121 the lead is 0 + 129 (81) and the trail is 33
                    ' + 31 = 64, which is inside the range, giving 8140.
                    If strTempJis1 = "0" Then
                        strHex2 = Hex(CLng("&H" & strHex2) + 31)
                        Select Case CLng("&H" & strHex2)
                            Case Is < 64, Is > 126
                                strHex2 = Hex(CLng("&H" & strHex2) + 1)
                        End Select
                    Else
                        strHex2 = Hex(CLng("&H" & strHex2) + 126)
                    End If
                    Try
                        ' The pair is accepted only if Chr of the code minus 65536 does not throw.
                        ' Otherwise the first byte is copied through unchanged, the scan moves on
                        ' by one byte and blnError is set.
                        strTempJis = Chr(CInt("&H" & strHex1 & strHex2) - 65536)
                        jisToShiftjis = jisToShiftjis & strHex1 & strHex2
                        intLoop1 = intLoop1 + 4
                    Catch ex As Exception
                        jisToShiftjis = jisToShiftjis & Mid(strCleaned, intLoop1 + 1, 2)
                        intLoop1 = intLoop1 + 2
                        blnError = True
                    End Try
                Catch ex As Exception
                    jisToShiftjis = jisToShiftjis & Mid(strCleaned, intLoop1 + 1, 2)
                    intLoop1 = intLoop1 + 2
                End Try
            Else
                jisToShiftjis = jisToShiftjis & Mid(strCleaned, intLoop1 + 1, 2)
                intLoop1 = intLoop1 + 2
            End If
        Loop
    End Function
    ' EBCDICデータから文字列への変換関数
    Public Function ebcdicToString(ByVal strEbcdicData As String) As String
        Dim intLoop1 As Integer = 0, intTemp1 As Integer = 0, strTempEbcd1 As String
        Dim strCleaned As String

        strCleaned = cleanData(strEbcdicData)

        ebcdicToString = String.Empty
        If Len(strCleaned) Mod 2 <> 0 Then
            blnError = True
            Exit Function
        End If
        Do
            If intLoop1 + 1 > Len(strCleaned) Then
                Exit Function
            ElseIf Mid(strCleaned, intLoop1 + 1, 4) = "4040" Then
                ebcdicToString = ebcdicToString & "　"
                intLoop1 = intLoop1 + 4
            ElseIf Mid(strCleaned, intLoop1 + 1, 2) >= "41" And _
                    Mid(strCleaned, intLoop1 + 1, 2) <= "7F" And _
                    Mid(strCleaned, intLoop1 + 3, 2) >= "41" And _
                    Mid(strCleaned, intLoop1 + 3, 2) <= "FE" Then
                ' This is the inverse of the stringToEbcdic formulas. For 4241, (66 - 65) * 190 +
                ' (65 - 64) + 1 = 192, which is the table position read.
                ebcdicToString = ebcdicToString & Mid(EBCDIC_DBCS_TABLE, (CInt("&h" & Mid(strCleaned, intLoop1 + 1, 2)) - 65) * 190 + (CInt("&h" & Mid(strCleaned, intLoop1 + 3, 2)) - 64) + 1, 1)
                intLoop1 = intLoop1 + 4
            Else
                If intLoop1 + 2 > Len(strCleaned) Then
                    Exit Do
                ElseIf Mid(strCleaned, intLoop1 + 1, 2) = "40" Then
                    ebcdicToString = ebcdicToString & Space(1)
                    intLoop1 = intLoop1 + 2
                Else
                    strTempEbcd1 = String.Empty
                    ' A linear search finds the position whose row 1 and row 2 digits match the
                    ' byte, and row 0 gives the character. An unmatched byte is skipped and sets
                    ' blnError.
                    For intTemp1 = 1 To Len(EBCDIC_SBCS_TABLE(0))
                        If Mid(strCleaned, intLoop1 + 1, 1) = Mid(EBCDIC_SBCS_TABLE(1), intTemp1, 1) _
                           And Mid(strCleaned, intLoop1 + 2, 1) = Mid(EBCDIC_SBCS_TABLE(2), intTemp1, 1) Then
                            strTempEbcd1 = Mid(EBCDIC_SBCS_TABLE(0), intTemp1, 1)
                            Exit For
                        End If
                    Next intTemp1
                    If strTempEbcd1 <> String.Empty Then
                        ebcdicToString = ebcdicToString & strTempEbcd1
                        intLoop1 = intLoop1 + 2
                    Else
                        blnError = True
                        intLoop1 = intLoop1 + 2
                    End If
                End If
            End If
        Loop
        blnError = True
    End Function
    ' JEFデータから文字列への変換関数
    Public Function jefToString(ByVal strJef As String) As String
        Dim intLoop1 As Integer = 0, intSearch As Integer = 0, strTemp1 As String = String.Empty
        Dim strCleaned As String

        strCleaned = cleanData(strJef)

        jefToString = String.Empty
        If Len(strCleaned) Mod 2 <> 0 Then
            blnError = True
            Exit Function
        End If
        Do
            If intLoop1 + 1 > Len(strCleaned) Then
                Exit Function
            ElseIf intLoop1 + 3 <= Len(strCleaned) Then
                strTemp1 = String.Empty
                ' Each JEF code takes two adjacent columns of rows 1 and 2. The search therefore
                ' steps by two and matches the first digit of each byte against row 1 and the
                ' second digit against row 2. A match at index s is character (s + 1) \ 2, so
                ' index 5 gives character 3.
                For intSearch = 1 To Len(JEF_DBCS_TABLE(1)) - 1 Step 2
                    If Mid(strCleaned, intLoop1 + 1, 1) = Mid(JEF_DBCS_TABLE(1), intSearch, 1) _
                        And Mid(strCleaned, intLoop1 + 3, 1) = Mid(JEF_DBCS_TABLE(1), intSearch + 1, 1) _
                        And Mid(strCleaned, intLoop1 + 2, 1) = Mid(JEF_DBCS_TABLE(2), intSearch, 1) _
                        And Mid(strCleaned, intLoop1 + 4, 1) = Mid(JEF_DBCS_TABLE(2), intSearch + 1, 1) Then
                        strTemp1 = Mid(JEF_DBCS_TABLE(0), (intSearch + 1) \ 2, 1)
                        Exit For
                    End If
                Next intSearch
                If strTemp1 <> String.Empty Then
                    jefToString = jefToString & strTemp1
                    intLoop1 = intLoop1 + 4
                Else
                    ' A pair with no JEF match is not dropped. Only its first byte is decoded as
                    ' EBCDIC single-byte, and ebcdicToString sets blnError if that fails. The
                    ' second byte is then tried again as a lead.
                    jefToString = jefToString & ebcdicToString(Mid(strCleaned, intLoop1 + 1, 2))
                    intLoop1 = intLoop1 + 2
                End If
            ElseIf intLoop1 + 1 <= Len(strCleaned) Then
                jefToString = jefToString & ebcdicToString(Mid(strCleaned, intLoop1 + 1, 2))
                intLoop1 = intLoop1 + 2
            End If
        Loop
        blnError = True
    End Function
    ''' <summary>
    ''' Splits the cleaned hex into two lines, with the first digit of every byte above the second,
    ''' the same split that rows 1 and 2 of the tables use. For c1 f0 the result is CF over 10. An
    ''' odd last digit is left out.
    ''' </summary>
    Public Function dataToVertical(ByVal strData As String) As String
        Dim intLoop1 As Integer = 0
        Dim strTemp1 As String = String.Empty, strTemp2 As String = String.Empty
        Dim strCleaned As String

        strCleaned = cleanData(strData)

        For intLoop1 = 1 To Len(strCleaned) - 1 Step 2
            strTemp1 = strTemp1 & Mid(strCleaned, intLoop1, 1)
            strTemp2 = strTemp2 & Mid(strCleaned, intLoop1 + 1, 1)
        Next intLoop1
        dataToVertical = strTemp1 & vbNewLine & strTemp2
    End Function
    ''' <summary>
    ''' Uppercases the text and keeps only the hex digits in order, so ab-0f gives AB0F. Empty input
    ''' gives an empty result.
    ''' </summary>
    Public Function cleanData(ByVal strData As String) As String
        Dim intLoop1 As Integer = 0, strTemp1 As String = String.Empty

        cleanData = String.Empty
        strData = StrConv(strData, VbStrConv.Uppercase)
        For intLoop1 = 1 To Len(strData)
            If InStr(1, "01234567890ABCDEF", Mid(strData, intLoop1, 1)) > 0 Then
                cleanData = cleanData & Mid(strData, intLoop1, 1)
            End If
        Next intLoop1
    End Function
    ''' <summary>
    ''' The input is neither cleaned nor checked for even length, so it must be bare hex digits.
    ''' When three or more digits remain, four are parsed as one value.
    ''' </summary>
    Public Function jefToShiftjis(ByVal strJef As String) As String
        Dim intLoop1 As Integer = 0, intTemp1 As Integer, intTemp2 As Integer, intTemp3 As Integer
        Dim strTemp2 As String = String.Empty
        jefToShiftjis = String.Empty
        Do
            If intLoop1 + 1 > Len(strJef) Then
                Exit Do
            ElseIf intLoop1 + 3 <= Len(strJef) Then
                Try
                    intTemp1 = System.Convert.ToInt32(Mid(strJef, intLoop1 + 1, 4), 16)
                    ' Both bytes must lie in A1..FE to be treated as a double-byte code.
                    If intTemp1 \ 256 >= 161 And intTemp1 \ 256 <= 254 And intTemp1 Mod 256 >= 161 And intTemp1 Mod 256 <= 254 Then
                        intTemp2 = System.Convert.ToInt32(Mid(strJef, intLoop1 + 1, 2), 16) - 128
                        intTemp3 = System.Convert.ToInt32(Mid(strJef, intLoop1 + 3, 2), 16) - 128
                        ' The parity of the JIS row picks the trail offset. For B0A1, the row is
                        ' 48 and the cell is 33. 48 is even, so 33 + 125 = 158, which reaches 127
                        ' and becomes 159 (9F). The lead is (48 - 33) \ 2 + 129 = 136 (88), giving
                        ' 889F.
                        If intTemp2 Mod 2 = 1 Then
                            intTemp3 = intTemp3 + 31
                        Else
                            intTemp3 = intTemp3 + 125
                        End If
                        If intTemp3 >= 127 Then
                            intTemp3 = intTemp3 + 1
                        End If
                        intTemp2 = (intTemp2 - 33) \ 2 + 129
                        ' Leads that would reach A0 jump by 64, so 160 becomes 224 (E0).
                        If intTemp2 >= 160 Then intTemp2 = intTemp2 + 64
                        strTemp2 = strTemp2 & Hex(intTemp2) & Hex(intTemp3)
                        intLoop1 = intLoop1 + 4
                    Else
                        strTemp2 = strTemp2 & ebcdicSbcsToShiftjis(Mid(strJef, intLoop1 + 1, 2))
                        intLoop1 = intLoop1 + 2
                    End If
                Catch ex As Exception
                    ' The result is assigned only after the loop, so a parse failure returns an
                    ' empty string.
                    blnError = True
                    Exit Function
                End Try
            ElseIf intLoop1 + 1 <= Len(strJef) Then
                strTemp2 = strTemp2 & ebcdicSbcsToShiftjis(Mid(strJef, intLoop1 + 1, 2))
                intLoop1 = intLoop1 + 2
            End If
        Loop
        jefToShiftjis = strTemp2
    End Function
    ''' <summary>
    ''' The input is uppercased but not cleaned, so separators break the byte pairing. Each sequence
    ''' is recognised by its lead digits and by continuation bytes whose first digit is 8 to B.
    ''' utf8BinToUnicodeHex then turns its bits into a code point.
    ''' </summary>
    Public Function utf8ToString(ByVal strUtf8Data As String) As String
        Dim strTempUTF8UnicodeHex As String = String.Empty
        Dim intLoop1 As Integer = 0
        utf8ToString = String.Empty

        strUtf8Data = StrConv(strUtf8Data, VbStrConv.Uppercase)

        Do
            If intLoop1 + 1 > Len(strUtf8Data) Then
                Exit Do
            ElseIf Mid(strUtf8Data, intLoop1 + 1, 1) = "F" And _
                    (Mid(strUtf8Data, intLoop1 + 2, 1) >= "C" And Mid(strUtf8Data, intLoop1 + 2, 1) <= "D") And _
                    (Mid(strUtf8Data, intLoop1 + 3, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 3, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 4, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 4, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 5, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 5, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 6, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 6, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 7, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 7, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 8, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 8, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 9, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 9, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 10, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 10, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 11, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 11, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 12, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 12, 1) <= "F") Then
                strTempUTF8UnicodeHex = utf8BinToUnicodeHex(Mid(strUtf8Data, intLoop1 + 1, 12))
                intLoop1 = intLoop1 + 12
            ElseIf Mid(strUtf8Data, intLoop1 + 1, 1) = "F" And _
                    (Mid(strUtf8Data, intLoop1 + 2, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 2, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 3, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 3, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 4, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 4, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 5, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 5, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 6, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 6, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 7, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 7, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 8, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 8, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 9, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 9, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 10, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 10, 1) <= "F") Then
                strTempUTF8UnicodeHex = utf8BinToUnicodeHex(Mid(strUtf8Data, intLoop1 + 1, 10))
                intLoop1 = intLoop1 + 10
            ElseIf Mid(strUtf8Data, intLoop1 + 1, 1) = "F" And _
                    (Mid(strUtf8Data, intLoop1 + 2, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 2, 1) <= "7") And _
                    (Mid(strUtf8Data, intLoop1 + 3, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 3, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 4, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 4, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 5, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 5, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 6, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 6, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 7, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 7, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 8, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 8, 1) <= "F") Then
                strTempUTF8UnicodeHex = utf8BinToUnicodeHex(Mid(strUtf8Data, intLoop1 + 1, 8))
                intLoop1 = intLoop1 + 8
            ElseIf Mid(strUtf8Data, intLoop1 + 1, 1) = "E" And _
                    (Mid(strUtf8Data, intLoop1 + 2, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 2, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 3, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 3, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 4, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 4, 1) <= "F") And _
                    (Mid(strUtf8Data, intLoop1 + 5, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 5, 1) <= "B") And _
                    (Mid(strUtf8Data, intLoop1 + 6, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 6, 1) <= "F") Then
                strTempUTF8UnicodeHex = utf8BinToUnicodeHex(Mid(strUtf8Data, intLoop1 + 1, 6))
                intLoop1 = intLoop1 + 6
            ElseIf (Mid(strUtf8Data, intLoop1 + 1, 1) >= "C" And Mid(strUtf8Data, intLoop1 + 1, 1) <= "D") And _
                (Mid(strUtf8Data, intLoop1 + 2, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 2, 1) <= "F") And _
                (Mid(strUtf8Data, intLoop1 + 3, 1) >= "8" And Mid(strUtf8Data, intLoop1 + 3, 1) <= "B") And _
                (Mid(strUtf8Data, intLoop1 + 4, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 4, 1) <= "F") Then
                strTempUTF8UnicodeHex = utf8BinToUnicodeHex(Mid(strUtf8Data, intLoop1 + 1, 4))
                intLoop1 = intLoop1 + 4
            ElseIf (Mid(strUtf8Data, intLoop1 + 1, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 1, 1) <= "7") And _
            Mid(strUtf8Data, intLoop1 + 2, 1) >= "0" And Mid(strUtf8Data, intLoop1 + 2, 1) <= "F" Then
                strTempUTF8UnicodeHex = utf8BinToUnicodeHex(Mid(strUtf8Data, intLoop1 + 1, 2))
                intLoop1 = intLoop1 + 2
            Else
                blnError = True
                strTempUTF8UnicodeHex = String.Empty
                intLoop1 = intLoop1 + 2
            End If
            If strTempUTF8UnicodeHex <> String.Empty Then
                If strTempUTF8UnicodeHex <> "?" Then
                    ' A code point above FFFF (five or more digits) becomes a surrogate pair.
                    utf8ToString = utf8ToString & If(Len(strTempUTF8UnicodeHex) > 4, unicodeHexToString(strTempUTF8UnicodeHex), ChrW(System.Convert.ToInt32(strTempUTF8UnicodeHex, 16)))
                Else
                    blnError = True
                End If
            End If
        Loop
    End Function
    ''' <summary>
    ''' Takes one UTF-8 sequence as hex digits and spells each digit out as four bits. It then picks
    ''' the payload bits by sequence length and writes them back as uppercase hex.
    ''' </summary>
    Private Function utf8BinToUnicodeHex(ByVal strUtf8Data As String) As String
        Dim strTempUtf8Unicode As String = String.Empty, strTempUtf8 As String = String.Empty
        Dim strTempUnicode As String = String.Empty, intLoop1 As Integer
        Dim strTemp1 As String
        utf8BinToUnicodeHex = String.Empty

        For intLoop1 = 1 To Len(strUtf8Data)
            strTempUtf8 = Mid(strUtf8Data, intLoop1, 1)
            Select Case strTempUtf8
                Case "0" : strTempUtf8Unicode = strTempUtf8Unicode & "0000"
                Case "1" : strTempUtf8Unicode = strTempUtf8Unicode & "0001"
                Case "2" : strTempUtf8Unicode = strTempUtf8Unicode & "0010"
                Case "3" : strTempUtf8Unicode = strTempUtf8Unicode & "0011"
                Case "4" : strTempUtf8Unicode = strTempUtf8Unicode & "0100"
                Case "5" : strTempUtf8Unicode = strTempUtf8Unicode & "0101"
                Case "6" : strTempUtf8Unicode = strTempUtf8Unicode & "0110"
                Case "7" : strTempUtf8Unicode = strTempUtf8Unicode & "0111"
                Case "8" : strTempUtf8Unicode = strTempUtf8Unicode & "1000"
                Case "9" : strTempUtf8Unicode = strTempUtf8Unicode & "1001"
                Case "A" : strTempUtf8Unicode = strTempUtf8Unicode & "1010"
                Case "B" : strTempUtf8Unicode = strTempUtf8Unicode & "1011"
                Case "C" : strTempUtf8Unicode = strTempUtf8Unicode & "1100"
                Case "D" : strTempUtf8Unicode = strTempUtf8Unicode & "1101"
                Case "E" : strTempUtf8Unicode = strTempUtf8Unicode & "1110"
                Case "F" : strTempUtf8Unicode = strTempUtf8Unicode & "1111"
            End Select
        Next intLoop1

        If Len(strTempUtf8Unicode) = 8 Then
            strTemp1 = strTempUtf8Unicode
        ElseIf Len(strTempUtf8Unicode) = 16 Then
            ' Two bytes keep the last five bits of the lead and six bits of the trail. For C3 A9
            ' that is 00011 and 101001, giving 0E9.
            strTemp1 = Mid(strTempUtf8Unicode, 4, 5) & Mid(strTempUtf8Unicode, 11, 6)
        Else
            ' Three or more bytes keep the last four bits of the lead and the six bits that follow
            ' the 10 of each continuation byte. For E3 81 82 these are 0011, 000001 and 000010,
            ' sixteen bits that read 3042.
            strTemp1 = Mid(strTempUtf8Unicode, 5, 4)
            For intLoop1 = 9 To Len(strTempUtf8Unicode) - 7 Step 8
                strTemp1 = strTemp1 & Mid(strTempUtf8Unicode, intLoop1 + 2, 6)
            Next intLoop1
        End If

        ' The bits are turned back into hex four at a time, after zeros on the left make whole
        ' groups of four.
        strTemp1 = New String("0"c, (4 - Len(strTemp1) Mod 4) Mod 4) & strTemp1
        For intLoop1 = 1 To Len(strTemp1) - 3 Step 4
            strTempUtf8 = Mid(strTemp1, intLoop1, 4)
            Select Case strTempUtf8
                Case "0000" : strTempUnicode = strTempUnicode & "0"
                Case "0001" : strTempUnicode = strTempUnicode & "1"
                Case "0010" : strTempUnicode = strTempUnicode & "2"
                Case "0011" : strTempUnicode = strTempUnicode & "3"
                Case "0100" : strTempUnicode = strTempUnicode & "4"
                Case "0101" : strTempUnicode = strTempUnicode & "5"
                Case "0110" : strTempUnicode = strTempUnicode & "6"
                Case "0111" : strTempUnicode = strTempUnicode & "7"
                Case "1000" : strTempUnicode = strTempUnicode & "8"
                Case "1001" : strTempUnicode = strTempUnicode & "9"
                Case "1010" : strTempUnicode = strTempUnicode & "A"
                Case "1011" : strTempUnicode = strTempUnicode & "B"
                Case "1100" : strTempUnicode = strTempUnicode & "C"
                Case "1101" : strTempUnicode = strTempUnicode & "D"
                Case "1110" : strTempUnicode = strTempUnicode & "E"
                Case "1111" : strTempUnicode = strTempUnicode & "F"
            End Select
        Next intLoop1

        ' A four-byte sequence gives 22 bits, padded to 24, so six digits come back. F0 9F 98 80
        ' gives 01F600, and utf8ToString sends any result longer than four digits to
        ' unicodeHexToString.
        utf8BinToUnicodeHex = strTempUnicode
    End Function
    ''' <summary>
    ''' Each multi-byte character becomes the trimmed strEscape followed by its code point in
    ''' uppercase hex, without zero padding. A single byte is written as a character unless
    ''' blnAsciiConvert is True, in which case it is escaped too.
    ''' </summary>
    Public Function utf8ToUnicode(ByVal strString As String, _
                                    ByVal strEscape As String, _
                                    ByVal blnAsciiConvert As Boolean) As String
        Dim strTempUnicode As String = String.Empty
        Dim intLoop1 As Integer = 0

        Dim strUTF8 As String = String.Empty
        Dim strTemp2 As String = String.Empty

        utf8ToUnicode = String.Empty

        Try
            ' All bytes are first spelled out as one bit string, eight digits per byte. A non-hex
            ' pair throws, which sets the flag and returns an empty string. An odd last digit is
            ' ignored.
            For intLoop1 = 1 To Len(strString) - 1 Step 2
                strUTF8 = strUTF8 & _
                        Right(New String("0"c, 8) & _
                            Convert.ToString(Convert.ToInt32(Mid(strString, intLoop1, 2), 16), 2), 8)
            Next intLoop1
        Catch ex As Exception
            blnError = True
            Exit Function
        End Try

        intLoop1 = 0
        Do
            If intLoop1 + 1 > Len(strUTF8) Then
                Exit Do
            Else
                ' The high bits of the lead byte pick the length, and the first matching case
                ' wins, so the longer prefixes come first. Each case takes the payload bits of the
                ' lead, then the six bits at offsets 10, 18, 26 and so on, past each 10 prefix. It
                ' then skips eight bits per byte.
                Select Case True
                    Case Mid(strUTF8, intLoop1 + 1, 7) = "1111110"
                        strTemp2 = Mid(strUTF8, intLoop1 + 1 + 7, 1) & _
                                    Mid(strUTF8, intLoop1 + 1 + 10, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 18, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 26, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 34, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 42, 6)
                        intLoop1 = intLoop1 + 1 + 47
                    Case Mid(strUTF8, intLoop1 + 1, 6) = "111110"
                        strTemp2 = Mid(strUTF8, intLoop1 + 1 + 6, 2) & _
                                    Mid(strUTF8, intLoop1 + 1 + 10, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 18, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 26, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 34, 6)
                        intLoop1 = intLoop1 + 1 + 39
                    Case Mid(strUTF8, intLoop1 + 1, 5) = "11110"
                        strTemp2 = Mid(strUTF8, intLoop1 + 1 + 5, 3) & _
                                    Mid(strUTF8, intLoop1 + 1 + 10, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 18, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 26, 6)
                        intLoop1 = intLoop1 + 1 + 31
                    Case Mid(strUTF8, intLoop1 + 1, 4) = "1110"
                        strTemp2 = Mid(strUTF8, intLoop1 + 1 + 4, 4) & _
                                    Mid(strUTF8, intLoop1 + 1 + 10, 6) & _
                                    Mid(strUTF8, intLoop1 + 1 + 18, 6)
                        intLoop1 = intLoop1 + 1 + 23
                    Case Mid(strUTF8, intLoop1 + 1, 3) = "110"
                        strTemp2 = Mid(strUTF8, intLoop1 + 1 + 3, 5) & _
                                    Mid(strUTF8, intLoop1 + 1 + 10, 6)
                        intLoop1 = intLoop1 + 1 + 15
                    ' A byte that matches no lead prefix, including a lone continuation byte, is
                    ' taken whole as one eight-bit value.
                    Case Else
                        strTemp2 = Mid(strUTF8, intLoop1 + 1, 8)
                        intLoop1 = intLoop1 + 1 + 7
                End Select
                If strTemp2.Length <> 8 Then
                    strTempUnicode = strTempUnicode & _
                                        strEscape.Trim & _
                                        StrConv(Convert.ToString(System.Convert.ToInt32(strTemp2, 2), 16), VbStrConv.Uppercase)
                Else
                    If blnAsciiConvert Then
                        strTempUnicode = strTempUnicode & _
                                            strEscape.Trim & _
                                            StrConv(Convert.ToString(System.Convert.ToInt32(strTemp2, 2), 16), VbStrConv.Uppercase)
                    Else
                        strTempUnicode = strTempUnicode & _
                                            Chr(System.Convert.ToInt32(strTemp2, 2))
                    End If
                End If
            End If
        Loop

        utf8ToUnicode = strTempUnicode
    End Function
    ''' <summary>
    ''' This accepts four to six hex digits. A value above FFFF is written as a surrogate pair.
    ''' </summary>
    Public Function unicodeHexToString(ByVal strUnicodeHex As String) As String
        Dim strUnicodeHexFix As String = Trim(StrConv(strUnicodeHex, VbStrConv.Uppercase))

        unicodeHexToString = String.Empty
        If Len(strUnicodeHexFix) < 4 Or Len(strUnicodeHexFix) > 6 Then
            blnError = True
            Exit Function
        ElseIf Len(strUnicodeHexFix) = 6 Then
            ' A six-digit value must start with 0 or 1.
            If Mid(strUnicodeHexFix, 1, 1) <> "0" And _
                Mid(strUnicodeHexFix, 1, 1) <> "1" Then
                blnError = True
                Exit Function
            End If
        End If
        ' Only the last five digits are checked as hex, since the first of six digits was checked
        ' above. For four-digit input the padding spaces are trimmed away again.
        Dim strLastFive As String = Trim(Right(Space(5) & strUnicodeHexFix, 5))
        Dim strOne As String
        Dim intTemp As Integer, intLow As Integer
        For intLoop1 As Integer = 1 To Len(strLastFive)
            strOne = Mid(strLastFive, intLoop1, 1)
            If Not ((strOne >= "0" And strOne <= "9") Or (strOne >= "A" And strOne <= "F")) Then
                blnError = True
                Exit Function
            End If
        Next
        ' For 01F600: 128512 - 65536 = 62976. 62976 \ 1024 = 61 gives the high surrogate 55296 +
        ' 61 (D83D), and 62976 Mod 1024 = 512 gives the low surrogate 56320 + 512 (DE00).
        If Len(strUnicodeHexFix) > 4 AndAlso System.Convert.ToInt32(strUnicodeHexFix, 16) > 65535 Then
            intTemp = System.Convert.ToInt32(strUnicodeHexFix, 16) - 65536
            Dim intHigh As Integer = 55296 + intTemp \ 1024
            intLow = 56320 + intTemp Mod 1024
            unicodeHexToString = ChrW(intHigh) & ChrW(intLow)
            Exit Function
        End If
        ' Four digits, or a longer value that is not above FFFF, become one UTF-16 character.
        unicodeHexToString = ChrW(System.Convert.ToInt32(strUnicodeHexFix, 16))
    End Function
    ''' <summary>
    ''' Maps one Shift JIS single-byte code, given as two hex digits, to EBCDIC. Rows 4 and 5 locate
    ''' the position, row 3 gives the character, and the character's position in row 0 picks the
    ''' digits from rows 1 and 2. A code not found in rows 4 and 5 returns an empty string without
    ''' setting blnError.
    ''' </summary>
    Private Function shiftjisToEbcdicSbcs(ByVal strShiftjisData As String) As String
        Dim intTemp1 As Integer, strTempEbcd As String = String.Empty

        For intTemp1 = 1 To Len(EBCDIC_SBCS_TABLE(3))
            If Mid(strShiftjisData, 1, 1) = Mid(EBCDIC_SBCS_TABLE(4), intTemp1, 1) And _
                Mid(strShiftjisData, 2, 1) = Mid(EBCDIC_SBCS_TABLE(5), intTemp1, 1) Then
                strTempEbcd = Mid(EBCDIC_SBCS_TABLE(3), intTemp1, 1)
                Exit For
            End If
        Next intTemp1
        If strTempEbcd = String.Empty Then
            shiftjisToEbcdicSbcs = String.Empty
            Exit Function
        Else
            intTemp1 = EBCDIC_SBCS_TABLE(0).IndexOf(strTempEbcd, StringComparison.Ordinal) + 1
            shiftjisToEbcdicSbcs = Mid(EBCDIC_SBCS_TABLE(1), intTemp1, 1) & Mid(EBCDIC_SBCS_TABLE(2), intTemp1, 1)
        End If
    End Function
    ''' <summary>
    ''' Works the other way round from shiftjisToEbcdicSbcs. Rows 1 and 2 locate the EBCDIC code,
    ''' row 0 gives the character, and the character's position in row 3 picks the Shift JIS digits
    ''' from rows 4 and 5. An unknown code returns an empty string without setting blnError.
    ''' </summary>
    Private Function ebcdicSbcsToShiftjis(ByVal strEbcdic As String) As String
        Dim intTemp1 As Integer, strTempEbcd As String = String.Empty

        For intTemp1 = 1 To Len(EBCDIC_SBCS_TABLE(1))
            If Mid(strEbcdic, 1, 1) = Mid(EBCDIC_SBCS_TABLE(1), intTemp1, 1) And _
                Mid(strEbcdic, 2, 1) = Mid(EBCDIC_SBCS_TABLE(2), intTemp1, 1) Then
                strTempEbcd = Mid(EBCDIC_SBCS_TABLE(0), intTemp1, 1)
                Exit For
            End If
        Next intTemp1
        If strTempEbcd = String.Empty Then
            ebcdicSbcsToShiftjis = String.Empty
            Exit Function
        Else
            intTemp1 = EBCDIC_SBCS_TABLE(3).IndexOf(strTempEbcd, StringComparison.Ordinal) + 1
            ebcdicSbcsToShiftjis = Mid(EBCDIC_SBCS_TABLE(4), intTemp1, 1) & Mid(EBCDIC_SBCS_TABLE(5), intTemp1, 1)
        End If
    End Function
End Module
