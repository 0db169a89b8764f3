' Decides the order of ListView rows when a list is sorted by the column index given at
' construction. Column 0 puts checked rows before unchecked ones, and then compares by text length
' before comparing the text itself. Other columns read the module settings テキストアライン and 比較方法.
' テキストアライン chooses plain text order or length-first order, and 比較方法 equal to 0 keeps ascending
' order while any other value reverses it.
Imports System.Windows.Forms

Public Class ListViewItemComparer
    Implements IComparer

    ''' <summary>
    ''' Fixed at construction, so sorting on a different column needs a new comparer instance.
    ''' </summary>
    Private _column As Integer

    Public Sub New(ByVal col As Integer)
        _column = col
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) _
        As Integer Implements IComparer.Compare

        ' x、yは、比較するオブジェクト
        Dim itemx As ListViewItem = CType(x, ListViewItem)
        Dim itemy As ListViewItem = CType(y, ListViewItem)

        ' クリックされた列の値を文字列として比較
        If _column = 0 Then
            ' A checked row always sorts first on column 0, and 比較方法 is not applied there.
            If itemx.Checked = True And itemy.Checked = False Then
                Return -1
            ElseIf itemx.Checked = False And itemy.Checked = True Then
                Return 1
            Else
                ' Shorter text sorts first, so "9" comes before "10". Digit strings without
                ' leading zeros therefore sort like numbers.
                If itemx.SubItems(_column).Text.length = itemy.SubItems(_column).Text.length Then
                    Return String.Compare(itemx.SubItems(_column).Text, itemy.SubItems(_column).Text)
                Else
                    Return itemx.SubItems(_column).Text.length.CompareTo(itemy.SubItems(_column).Text.length)
                End If
            End If
        Else
            If テキストアライン = 0 Then
                If 比較方法 = 0 Then
                    Return String.Compare(itemx.SubItems(_column).Text, itemy.SubItems(_column).Text)
                Else
                    Return String.Compare(itemy.SubItems(_column).Text, itemx.SubItems(_column).Text)
                End If
            Else
                ' Same length-then-text rule as column 0, but each result can be flipped by 比較方法.
                If itemx.SubItems(_column).Text.length = itemy.SubItems(_column).Text.length Then
                    If 比較方法 = 0 Then
                        Return String.Compare(itemx.SubItems(_column).Text, itemy.SubItems(_column).Text)
                    Else
                        Return String.Compare(itemy.SubItems(_column).Text, itemx.SubItems(_column).Text)
                    End If
                Else
                    If 比較方法 = 0 Then
                        Return itemx.SubItems(_column).Text.length.CompareTo(itemy.SubItems(_column).Text.length)
                    Else
                        Return itemy.SubItems(_column).Text.length.CompareTo(itemx.SubItems(_column).Text.length)
                    End If
                End If
            End If
        End If
    End Function
End Class
