''' <summary>
''' Tests frmMain in-process by setting its CNPinyin box and reading its TWPinyin and KeyCodes
''' boxes, and also launch the built executable under mono. Each Convert call builds a fresh form,
''' so no state carries between cases. Within one call, each text replaces the last, so an empty
''' string can check clearing.
''' </summary>
Public Class FrmMainTests
    ' Types text into a new frmMain's CNPinyin box and returns {TWPinyin, KeyCodes}.
    Private Shared Function Convert(ByVal ParamArray texts As String()) As String()
        Using form As New TWPinyinInputMethodConverter.frmMain()
            For Each typed In texts
                ' Find searches nested controls and (0) takes the first match; the results rely on
                ' this Text assignment alone setting off the conversion.
                form.Controls.Find("txtCNPinyin", True)(0).Text = typed
            Next
            Return {form.Controls.Find("txtTWPinyin", True)(0).Text, form.Controls.Find("txtKeyCodes", True)(0).Text}
        End Using
    End Function

    <Fact>
    Public Sub ProgramStartsAndKeepsRunning()
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TWPinyinInputMethodConverter.exe")
        Using app = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            ' A program still running after 4 seconds passes, so it is killed and exited stays
            ' False.
            Dim exited = app.WaitForExit(4000)
            If Not exited Then app.Kill()
            Assert.False(exited, "the program ended at start")
        End Using
    End Sub

    <Fact>
    Public Sub ConvertsPinyinWithTones()
        Assert.Equal({"ㄓㄨㄥ |ㄍㄨㄛˊ|", "5j/ |eji6|"}, Convert("zhong1guo2"))
    End Sub

    <Fact>
    Public Sub EmptyingTheBoxClearsBoth()
        Assert.Equal({"", ""}, Convert("zhong1guo2", ""))
    End Sub

    <Fact>
    Public Sub EveryInitialWithTwoLetterInitialsBeforeOneLetter()
        Assert.Equal({"ㄅㄚ |", "18 |"}, Convert("ba1"))
        Assert.Equal({"ㄅㄆㄇㄈㄉㄊㄋㄌㄍㄎㄏㄐㄑㄒㄖㄓㄗㄔㄘㄕㄙ |", "1qaz2wsxedcrfvb5ythgn |"},
                     Convert("bpmfdtnlgkhjqxrzhzchcshs1"))
    End Sub

    <Theory>
    <InlineData("dang1dan1da1", "ㄉㄤ |ㄉㄢ |ㄉㄚ |", "2; |20 |28 |")>
    <InlineData("deng1den1de1", "ㄉㄥ |ㄉㄣ |ㄉㄜ |", "2/ |2p |2k |")>
    <InlineData("ding1din1di1", "ㄉ-ㄥ |ㄉ-ㄣ |ㄉ- |", "2u/ |2up |2u |")>
    <InlineData("xiong1dong1", "ㄒㄩㄥ |ㄉㄨㄥ |", "vm/ |2j/ |")>
    <InlineData("lon2", "ㄌㄛㄋˊ|", "xis6|")>
    Public Sub LongestFinalFirst(ByVal text As String, ByVal twPinyin As String, ByVal keyCodes As String)
        Assert.Equal({twPinyin, keyCodes}, Convert(text))
    End Sub

    <Fact>
    Public Sub EachToneDigit()
        Assert.Equal({"ㄚ·|ㄚ |ㄚˊ|ㄚˇ|ㄚˋ|", "87|8 |86|83|84|"}, Convert("a0a1a2a3a4"))
    End Sub

    <Fact>
    Public Sub SyllableAtTheEndWithoutTone()
        ' A final syllable without a tone digit gets no tone mark or "|" separator, so "pingan"
        ' ends in "ㄢ" and "0".
        Assert.Equal({"ㄆ-ㄥㄢ", "qu/0"}, Convert("pingan"))
        Assert.Equal({"ㄒ-ㄛㄋ", "vuis"}, Convert("xion"))
    End Sub
End Class
