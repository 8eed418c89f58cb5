Imports System.Collections
Imports System.Windows.Forms

Class ListViewItemComparer
    Implements IComparer
    Private Col As Integer
    Private Ordre As Integer
    Public Sub New(ByVal Column As Integer, ByVal Order As SortOrder)
        Me.Col = Column
        If Order = SortOrder.Ascending Then
            Me.Ordre = 1
        Else
            Me.Ordre = -1
        End If
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Try
            Return Me.Ordre * String.Compare(DirectCast(x, ListViewItem).SubItems(Me.Col).Text, DirectCast(y, ListViewItem).SubItems(Me.Col).Text)
        Catch
            ' A row without the column, such as one just added and not yet filled, sorts before the
            ' rows that have it.
            Return Me.Ordre * (DirectCast(x, ListViewItem).SubItems.Count - DirectCast(y, ListViewItem).SubItems.Count)
        End Try
    End Function
End Class
