' Sorts ListView rows and holds shared helpers for list colouring, INI profile access and
' byte-array copying. The ListView's sorter builds a ListViewItemComparer for one column, and
' Compare reads the module fields テキストアライン and 比較方法 on every call, so those fields must be set
' before a sort runs. Column 0 ignores both fields.
Option Explicit On
Imports System.Runtime.InteropServices

Public Class ListViewItemComparer
    Implements IComparer

    ''' <summary>
    ''' Index into SubItems of the column being compared; 0 is the item's own text.
    ''' </summary>
    Private _column As Integer
    Public Sub New(ByVal col As Integer)
        _column = col
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim listX As ListViewItem = CType(x, ListViewItem)
        Dim listY As ListViewItem = CType(y, ListViewItem)
        ' Checked rows always come first here, whatever the sort direction. Among rows with the
        ' same check state, shorter text sorts first, so "9" precedes "10".
        If _column = 0 Then
            If listX.Checked And Not listY.Checked Then Return -1
            If Not listX.Checked And listY.Checked Then Return 1
            If listX.SubItems(_column).Text.Length = listY.SubItems(_column).Text.Length Then
                Return String.Compare(listX.SubItems(_column).Text, listY.SubItems(_column).Text)
            Else
                Return listX.SubItems(_column).Text.Length.CompareTo(listY.SubItems(_column).Text.Length)
            End If
        Else
            ' With テキストアライン = 0 the text is compared as plain strings. A non-zero 比較方法 reverses
            ' the order by swapping the arguments rather than negating the result.
            If テキストアライン = 0 Then
                If 比較方法 = 0 Then
                    Return String.Compare(listX.SubItems(_column).Text, listY.SubItems(_column).Text)
                Else
                    Return String.Compare(listY.SubItems(_column).Text, listX.SubItems(_column).Text)
                End If
            Else
                ' Otherwise length decides before content, which orders digit strings numerically:
                ' ascending puts "9" (length 1) before "10" (length 2).
                If listX.SubItems(_column).Text.Length = listY.SubItems(_column).Text.Length Then
                    If 比較方法 = 0 Then
                        Return String.Compare(listX.SubItems(_column).Text, listY.SubItems(_column).Text)
                    Else
                        Return String.Compare(listY.SubItems(_column).Text, listX.SubItems(_column).Text)
                    End If
                Else
                    If 比較方法 = 0 Then
                        Return listX.SubItems(_column).Text.Length.CompareTo(listY.SubItems(_column).Text.Length)
                    Else
                        Return listY.SubItems(_column).Text.Length.CompareTo(listX.SubItems(_column).Text.Length)
                    End If
                End If
            End If

        End If
    End Function
End Class
Module Module1
    ''' <summary>
    ''' Read by Compare on every comparison, so a change takes effect on the next Sort call.
    ''' </summary>
    Public 比較方法 As String
    Public テキストアライン As Integer

    Public 初期化完了スイッチ As Integer

    ''' <summary>
    ''' ANSI entry points of the Windows INI profile API.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Even-indexed rows get color1 on the item only. Odd rows get color2, and that colour is also
    ''' copied onto each subitem.
    ''' </summary>
    Public Sub リストビュー２色設定(ByVal lv As ListView, ByVal color1 As System.Drawing.Color, ByVal color2 As System.Drawing.Color)
        Dim vItem As ListViewItem
        Dim vSubItem As ListViewItem.ListViewSubItem

        For Each vItem In lv.Items
            If vItem.Index Mod 2 = 0 Then
                vItem.BackColor = color1
            Else
                vItem.BackColor = color2
                For Each vSubItem In vItem.SubItems
                    vSubItem.BackColor = vItem.BackColor
                Next
            End If
        Next
    End Sub

    Public Sub リストビュー１色設定(ByVal lv As ListView, ByVal color1 As System.Drawing.Color, ByVal color2 As System.Drawing.Color)
        Dim vItem As ListViewItem
        Dim vSubItem As ListViewItem.ListViewSubItem

        For Each vItem In lv.Items
            If vItem.Index Mod 2 = 0 Then
                vItem.BackColor = color1
            Else
                vItem.BackColor = color2
                For Each vSubItem In vItem.SubItems
                    vSubItem.BackColor = vItem.BackColor
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies len bytes from position 開始位置１ to position 開始位置２, one byte at a time. If len is zero
    ''' or negative, nothing is copied. Running past either array's end raises
    ''' IndexOutOfRangeException after the earlier bytes have already been written.
    ''' </summary>
    Public Function MemCpy(ByVal 入力文字列() As Byte, _
            ByVal 開始位置１ As Integer, ByRef 出力文字列() As Byte, _
            ByVal 開始位置２ As Integer, ByVal len As Integer) As Integer
        Dim start1 As Integer = 開始位置１
        Dim start2 As Integer = 開始位置２

        For i As Integer = 0 To len - 1
            出力文字列(start2) = 入力文字列(start1)
            start1 += 1
            start2 += 1
        Next
    End Function
    ''' <summary>
    ''' Fills the first len bytes starting at index 0, not at an offset.
    ''' </summary>
    Public Function MemSet(ByRef 出力文字列() As Byte, _
            ByVal セット文字 As Byte, ByVal len As Integer) As Integer

        For i As Integer = 0 To len - 1
            出力文字列(i) = セット文字
        Next
    End Function
End Module
