Module Module1

    Public 全リスト作成_SW As Integer

    Public Sub リストビュー２色設定(ByVal lv As ListView, ByVal color1 As Color, ByVal color2 As Color)
        Dim item As System.Windows.Forms.ListViewItem
        Dim subItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        'すべての項目をループする
        For Each item In lv.Items
            '背景色を変える
            If item.Index Mod 2 = 0 Then
                '偶数のときの色設定
                item.BackColor = color1
            Else
                '奇数のときの色設定
                item.BackColor = color2

                For Each subItem In item.SubItems
                    subItem.BackColor = item.BackColor
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when all bytes match and 1 at the first difference. A count of 0 returns 0. The
    ''' caller must keep both ranges inside the arrays.
    ''' </summary>
    Public Function MemComp(ByVal 比較データ１() As Byte, ByVal 開始位置１ As Integer, ByVal 比較データ２() As Byte, ByVal 開始位置２ As Integer, ByVal 比較バイト数 As Integer) As Integer
        Dim ss As Integer
        Dim aa1 As Integer
        Dim bb1 As Integer

        aa1 = 開始位置１
        bb1 = 開始位置２

        For ss = 0 To 比較バイト数 - 1
            If 比較データ１(aa1) <> 比較データ２(bb1) Then
                Return 1
            End If
            aa1 = aa1 + 1
            bb1 = bb1 + 1
        Next
        Return 0
    End Function

    Public Function MemCopy2(ByVal 入力文字列() As Byte, ByVal 開始位置１ As Integer, ByRef 出力文字列() As Byte, ByVal 開始位置２ As Integer, ByVal len As Integer) As Integer
        Dim ss As Integer

        Dim aa1 As Integer
        Dim bb1 As Integer

        aa1 = 開始位置１
        bb1 = 開始位置２

        ' Copies forward one byte at a time. Within one array with the destination after the
        ' source, the source pattern repeats, and SFC_SUM_CHK relies on this to fill.
        For ss = 0 To len - 1
            出力文字列(bb1) = 入力文字列(aa1)
            aa1 = aa1 + 1
            bb1 = bb1 + 1
        Next
    End Function

End Module
