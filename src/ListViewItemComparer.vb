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
            ' A missing column or non-item argument lands here and returns Ordre, so the sort goes
            ' on.
            Return Me.Ordre
        End Try
    End Function
End Class
