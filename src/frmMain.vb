''' <summary>
''' Converts Hanyu Pinyin typed into txtCNPinyin into Zhuyin symbols and into the matching keys of a
''' Zhuyin keyboard, recomputing both on every text change. The handler scans the text left to right
''' and, at each position, picks the longest known spelling by looking up to three characters ahead.
''' Each match appends one piece to each of two parallel strings, KeyCodes and TWPinyin. Tone digits
''' close a syllable with a "|" separator, and empty input clears both output boxes.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Both outputs are rebuilt from scratch on each change, so no state carries over between
    ''' edits. Only lower-case letters and the digits 0 to 4 are matched; any other character,
    ''' including "y" and upper case, adds nothing. Example: "zhang1" reads z+h as "5"/ㄓ, then a+n+g
    ''' as ";"/ㄤ, then 1 as " |", giving KeyCodes "5; |" and TWPinyin "ㄓㄤ |".
    ''' </summary>
    Private Sub txtCNPinyin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCNPinyin.TextChanged
        'Variable
        Dim x As Byte
        Dim Strlen As Byte

        'Get Length
        Strlen = txtCNPinyin.Text.Length
        If Strlen > 0 Then

            'Loop checking CNPinyin & output keycodes
            Dim KeyCodes As String = ""
            Dim TWPinyin As String = ""
            With txtCNPinyin.Text
                ' Reads at x + 1 and x + 2 run past the end when a syllable is near the end
                ' of the text. This handler makes those failed reads continue with the next
                ' statement instead of stopping the conversion.
                On Error Resume Next
                ' The upper bound is fixed when the loop starts. The x += 1, 2 or 3 inside the
                ' cases skip the letters that a multi-letter spelling consumed, and Next then adds
                ' one more.
                For x = 0 To Strlen - 1
                    'Get Char
                    Dim c1 As Char = txtCNPinyin.Text(x)
                    ' Lookahead characters used to find the longest matching spelling. They are
                    ' emptied first, so a failed read past the end keeps no letter from a former pass.
                    Dim c2 As Char = Nothing, c3 As Char = Nothing
                    c2 = txtCNPinyin.Text(x + 1)
                    c3 = txtCNPinyin.Text(x + 2)

                    'Check Char
                    Select Case c1
                        Case "b"
                            KeyCodes += "1" : TWPinyin += "ㄅ"
                        Case "p"
                            KeyCodes += "q" : TWPinyin += "ㄆ"
                        Case "m"
                            KeyCodes += "a" : TWPinyin += "ㄇ"
                        Case "f"
                            KeyCodes += "z" : TWPinyin += "ㄈ"
                        Case "d"
                            KeyCodes += "2" : TWPinyin += "ㄉ"
                        Case "t"
                            KeyCodes += "w" : TWPinyin += "ㄊ"
                        Case "n"
                            KeyCodes += "s" : TWPinyin += "ㄋ"
                        Case "l"
                            KeyCodes += "x" : TWPinyin += "ㄌ"
                        Case "g"
                            KeyCodes += "e" : TWPinyin += "ㄍ"
                        Case "k"
                            KeyCodes += "d" : TWPinyin += "ㄎ"
                        Case "h"
                            KeyCodes += "c" : TWPinyin += "ㄏ"
                        Case "j"
                            KeyCodes += "r" : TWPinyin += "ㄐ"
                        Case "q"
                            KeyCodes += "f" : TWPinyin += "ㄑ"
                        Case "x"
                            KeyCodes += "v" : TWPinyin += "ㄒ"
                        Case "r"
                            KeyCodes += "b" : TWPinyin += "ㄖ"
                        Case "c"
                            ' A following "h" selects the other initial and consumes that "h";
                            ' otherwise the letter stands alone. The s and z cases below follow
                            ' the same pattern.
                            If c2 = "h" Then
                                KeyCodes += "t" : TWPinyin += "ㄔ"
                                x += 1
                            Else
                                KeyCodes += "h" : TWPinyin += "ㄘ"
                            End If
                        Case "s"
                            If c2 = "h" Then
                                KeyCodes += "g" : TWPinyin += "ㄕ"
                                x += 1
                            Else
                                KeyCodes += "n" : TWPinyin += "ㄙ"
                            End If
                        Case "z"
                            If c2 = "h" Then
                                KeyCodes += "5" : TWPinyin += "ㄓ"
                                x += 1
                            Else
                                KeyCodes += "y" : TWPinyin += "ㄗ"
                            End If
                        Case "a"
                            ' The longest spelling is tried first: "ang" is checked through c3
                            ' before falling back to "an". A vowel with no recognized follower
                            ' yields only ㄚ without advancing x, so the next letter is read again
                            ' as its own unit.
                            Select Case c2
                                Case "i"
                                    KeyCodes += "9" : TWPinyin += "ㄞ"
                                    x += 1
                                Case "o"
                                    KeyCodes += "l" : TWPinyin += "ㄠ"
                                    x += 1
                                Case "n"
                                    If c3 = "g" Then
                                        KeyCodes += ";" : TWPinyin += "ㄤ"
                                        x += 2
                                    Else
                                        KeyCodes += "0" : TWPinyin += "ㄢ"
                                        x += 1
                                    End If
                                Case Else
                                    KeyCodes += "8" : TWPinyin += "ㄚ"
                            End Select
                        Case "o"
                            Select Case c2
                                Case "u"
                                    KeyCodes += "." : TWPinyin += "ㄡ"
                                    x += 1
                                Case "n"
                                    If c3 = "g" Then
                                        ' "ong" writes two symbols, ㄨ then ㄥ, and two keys. "on"
                                        ' without "g" jumps to the plain ㄛ case, so "o" consumes
                                        ' only itself.
                                        KeyCodes += "j/" : TWPinyin += "ㄨㄥ"
                                        x += 2
                                    Else
                                        GoTo NotFound
                                    End If
                                Case Else
NotFound:
                                    KeyCodes += "i" : TWPinyin += "ㄛ"
                            End Select
                        Case "e"
                            Select Case c2
                                Case "i"
                                    KeyCodes += "o" : TWPinyin += "ㄟ"
                                    x += 1
                                Case "r"
                                    KeyCodes += "-" : TWPinyin += "ㄦ"
                                    x += 1
                                Case "n"
                                    If c3 = "g" Then
                                        KeyCodes += "/" : TWPinyin += "ㄥ"
                                        x += 2
                                    Else
                                        KeyCodes += "p" : TWPinyin += "ㄣ"
                                        x += 1
                                    End If
                                Case Else
                                    KeyCodes += "k" : TWPinyin += "ㄜ"
                            End Select
                        Case "i"
                            Select Case c2
                                Case "e"
                                    ' Medial i is written as "-" in TWPinyin with key "u" and is
                                    ' paired with the following final. For example, "ie" gives
                                    ' "u," and "-ㄝ".
                                    KeyCodes += "u," : TWPinyin += "-ㄝ"
                                    x += 1
                                Case "n"
                                    If c3 = "g" Then
                                        KeyCodes += "u/" : TWPinyin += "-ㄥ"
                                        x += 2
                                    Else
                                        KeyCodes += "up" : TWPinyin += "-ㄣ"
                                        x += 1
                                    End If
                                Case "o"
                                    ' "iong" needs a fourth character, so it reads x + 3 directly, and
                                    ' only when the text holds it: a failed read here would resume
                                    ' into the Then branch.
                                    If c3 = "n" AndAlso x + 3 < Strlen AndAlso txtCNPinyin.Text(x + 3) = "g" Then
                                        KeyCodes += "m/" : TWPinyin += "ㄩㄥ"
                                        x += 3
                                    Else
                                        GoTo NotFoundI
                                    End If
                                Case Else
NotFoundI:
                                    ' Reached for a lone "i" and, through NotFoundI, for "io" not
                                    ' followed by "ng". Only the "i" is consumed, so a following
                                    ' "o" is matched next as its own final.
                                    KeyCodes += "u" : TWPinyin += "-"
                            End Select
                        ' "w" is read the same as "u". "ui" gives ㄨㄟ in one step, while "wei"
                        ' reaches the same "jo" through ㄨ and then ㄟ from "ei".
                        Case "u", "w"
                            Select Case c2
                                Case "i"
                                    KeyCodes += "jo" : TWPinyin += "ㄨㄟ"
                                    x += 1
                                Case Else
                                    KeyCodes += "j" : TWPinyin += "ㄨ"
                            End Select
                        ' "v" maps to ㄩ, and "ve" maps to ㄩㄝ.
                        Case "v"
                            Select Case c2
                                Case "e"
                                    KeyCodes += "m," : TWPinyin += "ㄩㄝ"
                                    x += 1
                                Case Else
                                    KeyCodes += "m" : TWPinyin += "ㄩ"
                            End Select
                        ' Each tone digit ends a syllable by appending "|" to both strings. Tones
                        ' 0 and 2 use keys 7 and 6, and tone 1 uses a space.
                        Case "0" '˙
                            KeyCodes += "7|" : TWPinyin += "·|"
                        Case "1"
                            KeyCodes += " |" : TWPinyin += " |"
                        Case "2" 'ˊ
                            KeyCodes += "6|" : TWPinyin += "ˊ|"
                        Case "3" 'ˇ
                            ' For tones 3 and 4, the typed digit itself becomes the key code.
                            KeyCodes += c1 & "|" : TWPinyin += "ˇ|"
                        Case "4" 'ˋ
                            KeyCodes += c1 & "|" : TWPinyin += "ˋ|"
                    End Select
                Next
            End With

            ' Both boxes are written only after the whole scan, so the two strings stay aligned
            ' piece by piece.
            txtTWPinyin.Text = TWPinyin '中文音標
            txtKeyCodes.Text = KeyCodes '鍵盤編碼
        Else
            'Empty
            txtTWPinyin.Text = ""
            ' Clearing both boxes keeps results of the earlier text from remaining once the input
            ' is emptied.
            txtKeyCodes.Text = ""
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
