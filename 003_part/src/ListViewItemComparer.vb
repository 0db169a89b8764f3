' Orders ListView rows by the text in the column index given to the constructor. Column 0 puts
' checked rows first, then shorter text before longer. Other columns compare as plain strings when
' テキストアライン is 0, and otherwise by length first; a non-zero 比較方法 reverses either order.
Option Compare Text
Imports System
Imports System.Collections
Imports System.Windows.Forms
Public Class ListViewItemComparer
    Implements IComparer
    ''' <summary>
    ''' Index into SubItems, where index 0 is the item's own text.
    ''' </summary>
    Private _column As Integer

    Public Sub New(ByVal col As Integer)
        _column = col
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As ListViewItem = CType(x, ListViewItem)
        Dim b As ListViewItem = CType(y, ListViewItem)

        If _column = 0 Then

            ' A checked row goes ahead of an unchecked one whatever its text.
            If a.Checked And Not b.Checked Then
                Return -1
            ElseIf Not a.Checked And b.Checked Then
                Return 1
            ElseIf a.SubItems(_column).Text.Length = b.SubItems(_column).Text.Length Then
                Return String.Compare(a.SubItems(_column).Text, b.SubItems(_column).Text)
            Else
                Return a.SubItems(_column).Text.Length.CompareTo(b.SubItems(_column).Text.Length)
            End If
        Else
            If テキストアライン = 0 Then
                If 比較方法 = 0 Then
                    Return String.Compare(a.SubItems(_column).Text, b.SubItems(_column).Text)
                Else
                    ' Swapping the arguments reverses the order without negating the result.
                    Return String.Compare(b.SubItems(_column).Text, a.SubItems(_column).Text)
                End If
            Else
                ' Comparing length first puts "9" before "10", as numbers would, while a plain
                ' string compare puts "10" first.
                If a.SubItems(_column).Text.Length = b.SubItems(_column).Text.Length Then
                    If 比較方法 = 0 Then
                        Return String.Compare(a.SubItems(_column).Text, b.SubItems(_column).Text)
                    Else
                        Return String.Compare(b.SubItems(_column).Text, a.SubItems(_column).Text)
                    End If
                Else
                    If 比較方法 = 0 Then
                        Return a.SubItems(_column).Text.Length.CompareTo(b.SubItems(_column).Text.Length)
                    Else
                        Return b.SubItems(_column).Text.Length.CompareTo(a.SubItems(_column).Text.Length)
                    End If
                End If
            End If
        End If
    End Function 'IComparer.Compare

End Class 'ListViewItemComparer
