''' <summary>
''' Checks a string character by character against a set of allowed characters and returns whether
''' every character passes. There are four variants: digits only; ASCII letters, digits and space;
''' the same plus hyphen and slash; and half-width katakana with space. Each function is independent
''' and shares no state. Blank input is rejected by the digit check but accepted by the other three.
''' </summary>
Module Md_tool
    ''-------------------------------------------------------------------------------
    ''　入力された文字列が任意の数字で有るかを返します
    ''
    ''　引数　：vTxt             : 入力された文字列
    ''　戻り値：True: 任意の数字、False：任意の数字で無い
    ''
    ''-------------------------------------------------------------------------------
    Public Function IsNum4(ByVal vTxt As String) As Boolean
        Dim wI As Integer
        Dim wCHR As String

        ' Empty or all-space input is not a number, so "" and "   " both return False.
        If vTxt.Trim = "" Then Return False
        ' Any space at all rejects the string, so " 12" and "1 2" both return False, even though
        ' neither is blank.
        If vTxt.IndexOf(Space(1)) <> -1 Then Return False

        Try
            For wI = 0 To vTxt.Length - 1
                wCHR = vTxt.Substring(wI, 1)
                ' Each one-character substring must fall between "0" and "9". There is no sign or
                ' decimal point, so "-5" and "1.0" return False.
                If Not (wCHR >= "0" AndAlso wCHR <= "9") Then Return False
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''-------------------------------------------------------------------------------
    ''　入力された文字列が半角の英数字記号か調べます
    ''
    ''　引数　：vTxt             : 入力された文字列
    ''　戻り値：True: 半角英数字文字列、False：半角英数字文字列で無い
    ''
    ''-------------------------------------------------------------------------------
    Public Function IsChr(ByVal vTxt As String) As Boolean
        Dim wI As Integer
        Dim wCHR As String
        Dim flg_OK As Boolean

        ' Unlike IsNum4, blank input passes here, so "" and "  " return True.
        If vTxt.Trim = "" Then Return True

        Try
            For wI = 0 To vTxt.Length - 1
                wCHR = vTxt.Substring(wI, 1)
                flg_OK = False
                If wCHR >= "0" And wCHR <= "9" Then flg_OK = True
                If wCHR >= "A" And wCHR <= "Z" Then flg_OK = True
                If wCHR >= "a" And wCHR <= "z" Then flg_OK = True
                ' Spaces anywhere are allowed, so "AB 12" returns True, while "AB-12" returns
                ' False.
                If wCHR = " " Then flg_OK = True
                If flg_OK = False Then Return False
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''-------------------------------------------------------------------------------
    ''　入力された文字列が半角の英数字記号及び[-]又は[/]か調べます
    ''
    ''　引数　：vTxt             : 入力された文字列
    ''　戻り値：True: 半角英数字文字列、False：半角英数字文字列で無い
    ''
    ''-------------------------------------------------------------------------------
    Public Function IsChr2(ByVal vTxt As String) As Boolean
        Dim wI As Integer
        Dim wCHR As String
        Dim flg_OK As Boolean

        ' Blank input passes, matching IsChr.
        If vTxt.Trim = "" Then Return True

        Try
            For wI = 0 To vTxt.Length - 1
                wCHR = vTxt.Substring(wI, 1)
                flg_OK = False
                If wCHR >= "0" And wCHR <= "9" Then flg_OK = True
                If wCHR >= "A" And wCHR <= "Z" Then flg_OK = True
                If wCHR >= "a" And wCHR <= "z" Then flg_OK = True
                ' Hyphen and slash are the only additions to IsChr's set, so "12/34-A" returns
                ' True.
                If wCHR = "-" Then flg_OK = True
                If wCHR = "/" Then flg_OK = True
                If wCHR = " " Then flg_OK = True
                If flg_OK = False Then Return False
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''-------------------------------------------------------------------------------
    ''　入力された文字列が半角カナか調べます
    ''
    ''　引数　：vTxt             : 入力された文字列
    ''　戻り値：True: カナ半角文字列、False：半角文字列で無い
    ''
    ''-------------------------------------------------------------------------------
    Public Function IsChrk(ByVal vTxt As String) As Boolean
        Dim wI As Integer
        Dim wCHR As String
        Dim flg_OK As Boolean

        ' Blank input passes, matching IsChr and IsChr2.
        If vTxt.Trim = "" Then Return True

        Try
            For wI = 0 To vTxt.Length - 1
                wCHR = vTxt.Substring(wI, 1)
                flg_OK = False
                ' The range runs from half-width ｦ to the half-width semi-voiced mark ﾟ.
                ' Full-width kana such as "カ" fall outside it and are rejected.
                If wCHR >= "ｦ" And wCHR <= "ﾟ" Then flg_OK = True
                If wCHR = " " Then flg_OK = True
                If flg_OK = False Then Return False
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
