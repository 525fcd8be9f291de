' Shows a list of error records in a details ListView. When the form is shown, it hides the list,
' builds five columns, adds one row per error string, and puts the error count in a status label.
' Callers must set mAry_errlst and mAry_errlst_idx before showing the form, because the rows come
' only from these.
Option Explicit On
Public Class FrmErrList
    ''' <summary>
    ''' Each entry is split on commas into row, name, item, base and message, in that order; the
    ''' base field is read but never displayed.
    ''' </summary>
    Public mAry_errlst() As String
    ''' <summary>
    ''' Index of the last entry to show, inclusive; -1 produces no rows and a count of 0.
    ''' </summary>
    Public mAry_errlst_idx As Integer
    '--------------------------------------------------------------------
    Private Sub list_view_head()
        With ListView1
            .View = View.Details
            .Clear()

            '----------------------------------------------------------
            ' カラムの追加
            .Columns.Add("No.", 40, HorizontalAlignment.Right)
            .Columns.Add("行目", 45, HorizontalAlignment.Right)
            .Columns.Add("氏名", 180, HorizontalAlignment.Left)
            .Columns.Add("エラーメッセージ", 450, HorizontalAlignment.Left)
            .Columns.Add("項目内容", 300, HorizontalAlignment.Left)
        End With

    End Sub

    '--------------------------------------------------------------------
    Private Sub set_view_main()
        Try
            Cursor.Current = Cursors.WaitCursor

            ListView1.Items.Clear()

            Dim WK_gyou As String
            Dim WK_dat As String
            Dim WK_shimei As String
            Dim WK_kmk As String
            Dim WK_base As String
            Dim WK_errmsg As String
            Dim WK_gyou_st As String = "xxx"

            Dim i As Integer
            Dim ii As Integer = 0

            ' Because the loop includes mAry_errlst_idx, ii finishes at mAry_errlst_idx + 1.
            For i = 0 To mAry_errlst_idx
                WK_dat = mAry_errlst(i)
                ii = ii + 1

                Dim WK_AryCSV() As String = Split(WK_dat, ",")

                WK_gyou = WK_AryCSV(0)
                WK_shimei = WK_AryCSV(1)
                WK_kmk = WK_AryCSV(2)
                WK_base = WK_AryCSV(3)
                WK_errmsg = WK_AryCSV(4)

                Dim wk_g As String = WK_gyou
                ' Only the previous entry is compared, so "12,..." followed by another "12,..."
                ' shows row 12 and the name once, while a non-adjacent repeat shows them again.
                If WK_gyou_st = WK_gyou Then
                    wk_g = ""
                    WK_shimei = ""
                End If

                Dim item As New ListViewItem
                item.Text = ii
                Try
                    item.SubItems.Add(wk_g)
                    item.SubItems.Add(WK_shimei)
                    item.SubItems.Add(WK_errmsg)
                    item.SubItems.Add(WK_kmk)

                Catch ex As Exception

                Finally
                    ' Being in Finally, the row is added even if adding its sub-items fails.
                    ListView1.Items.Add(item)
                End Try
                WK_gyou_st = WK_gyou

            Next i

            ' The "#,0" format groups thousands, so 1234 shows as "1,234".
            Lbl_status.Text = "エラー件数：" & ii.ToString("#,0")

        Catch ex As Exception

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub FrmErrList_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Because the list is shown again in Finally, it reappears even if building it fails.
            ListView1.Visible = False
            Me.list_view_head()      'Listへの見出し列設定

            Me.set_view_main()       'エラーデータのListへのセット

        Catch ex As Exception

        Finally
            ListView1.Visible = True
            ' Under Mono the column headers stay blank after the hide above until the header style is set again.
            ListView1.HeaderStyle = ColumnHeaderStyle.None : ListView1.HeaderStyle = ColumnHeaderStyle.Clickable

        End Try
    End Sub

    Private Sub FrmErrList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
