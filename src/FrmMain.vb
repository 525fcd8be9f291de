Option Explicit On
''' <summary>
''' Main window: picks a data file, checks every record, then either shows why the check stopped or
''' opens the error list.
''' </summary>
Public Class FrmMain
    ' chk_jiki_kyu が１レコードで追加しうるエラーの最大数（呼び出すチェックの数）
    Private Const MAX_ERR_REC As Integer = 121

    Private Sub Btn_ref_Click(sender As Object, e As EventArgs) Handles Btn_ref.Click
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Txt_file.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' chk_file writes straight into the list form's arrays, so the form must exist first; on a
    ''' stop message it is closed unshown, and Using disposes it either way.
    ''' </summary>
    Private Sub Btn_chk_Click(sender As Object, e As EventArgs) Handles Btn_chk.Click
        Using frm As New FrmErrList
            Dim w_mess As String = chk_file(Txt_file.Text, frm.mAry_errlst, frm.mAry_errlst_idx)
            If w_mess <> "" Then
                MsgBox(w_mess, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''-------------------------------------------------------------------------------
    ''　データファイル（Shift_JIS、１行１レコード）の全レコードをチェックします
    ''
    ''　引数　：vFile            : データファイルのパス
    ''　　　　　err_list         : エラーの一覧（FrmErrList.mAry_errlst）
    ''　　　　　err_idx          : 最後のエラーの添字（エラー無しは -1）
    ''　戻り値：""：チェック完了、それ以外：中断の理由
    ''
    ''-------------------------------------------------------------------------------
    Friend Function chk_file(ByVal vFile As String, ByRef err_list() As String, ByRef err_idx As Integer) As String
        Dim vLines() As String
        Dim i As Integer

        If vFile.Trim = "" Then Return "データファイルを指定してください。"
        Try
            vLines = System.IO.File.ReadAllLines(vFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Catch ex As Exception
            Return "データファイルを読み込めません。" & vbCrLf & ex.Message
        End Try

        ' Each call restarts the count, so err_idx alone marks how much of err_list is valid.
        err_idx = -1
        For i = 0 To vLines.Length - 1
            ' Before each record, the array is grown to at least err_idx + 121 + 1 slots; for
            ' example, at err_idx -1 the upper bound becomes 120. That leaves room for the most
            ' errors one record can add, and Preserve keeps earlier lines' errors.
            ReDim Preserve err_list(err_idx + MAX_ERR_REC)
            Try
                chk_jiki_kyu(i + 1, vLines(i), err_list, err_idx)
            Catch ex As Exception
                ' Any exception from the record check is reported as too few items; errors already
                ' collected stay in err_list and err_idx.
                Return (i + 1) & "行目のレコードの項目数が不足しています。"
            End Try
        Next i
        Return ""
    End Function
End Class
