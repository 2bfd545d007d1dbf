''' <summary>
''' Sorts ListView rows by one column's sub-item text, compared as text, whole numbers or dates.
''' Column chooses the column, and ColumnModes can give each column its own mode, which Compare
''' looks up before every comparison.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer
    Private _column As Integer = 0
    Private _order As SortOrder = System.Windows.Forms.SortOrder.Ascending
    Private _mode As ComparerMode = ComparerMode.String
    Private _columnModes() As ComparerMode

    Public Enum ComparerMode
        [String]
        [Integer]
        [DateTime]
    End Enum

    Public Property Column() As Integer
        Set(ByVal value As Integer)
            ' Setting the column already in use reverses the direction, so two clicks on one
            ' header give ascending and then descending. A different column keeps the current
            ' direction.
            If _column = value Then
                If _order = SortOrder.Ascending Then
                    _order = SortOrder.Descending
                ElseIf _order = SortOrder.Descending Then
                    _order = SortOrder.Ascending
                End If
            End If
            _column = value
        End Set
        Get
            Return _column
        End Get
    End Property

    Public WriteOnly Property ColumnModes() As ComparerMode()
        Set(ByVal Value As ComparerMode())
            _columnModes = Value
        End Set
    End Property

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim returnVal As Integer = 0
        Dim listViewX As ListViewItem = CType(x, ListViewItem)
        Dim listViewY As ListViewItem = CType(y, ListViewItem)
        ' Without an array entry for this column, the mode used for the previous comparison is
        ' kept.
        If Not (_columnModes Is Nothing) AndAlso _columnModes.Length > _column Then
            _mode = _columnModes(_column)
        End If
        Select Case _mode
            Case ComparerMode.String
                returnVal = [String].Compare(listViewX.SubItems(_column).Text, listViewY.SubItems(_column).Text)
            Case ComparerMode.Integer
                ' Compares as numbers, so "9" sorts before "10"; text mode puts "10" first because
                ' "1" comes before "9".
                returnVal = Integer.Parse(listViewX.SubItems(_column).Text) - Integer.Parse(listViewY.SubItems(_column).Text)
            Case ComparerMode.DateTime
                returnVal = DateTime.Compare(DateTime.Parse(listViewX.SubItems(_column).Text), DateTime.Parse(listViewY.SubItems(_column).Text))
        End Select
        If _order = SortOrder.Descending Then
            returnVal = -returnVal
        ElseIf _order = SortOrder.None Then
            ' None makes every pair compare equal.
            returnVal = 0
        End If
        Return returnVal
    End Function
End Class
