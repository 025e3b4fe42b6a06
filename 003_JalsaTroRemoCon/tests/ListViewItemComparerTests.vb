Imports Mode = JalsaTro.RemoCon.ListViewItemComparer.ComparerMode

Public Class ListViewItemComparerTests
    Private Shared ReadOnly m_early As New ListViewItem({"a", "9", "2025/12/31 23:59:59"})
    Private Shared ReadOnly m_late As New ListViewItem({"b", "10", "2026/01/01"})

    <Theory>
    <InlineData(0, Mode.String)>
    <InlineData(1, Mode.Integer)>
    <InlineData(2, Mode.DateTime)>
    Public Sub ComparesTheColumnByMode(ByVal col As Integer, ByVal cmod As Mode)
        Dim comparer As New ListViewItemComparer(col, SortOrder.Ascending, cmod)
        Assert.True(comparer.Compare(m_early, m_late) < 0)
        Assert.True(comparer.Compare(m_late, m_early) > 0)
    End Sub

    <Fact>
    Public Sub DescendingReversesAndNoneKeepsAllEqual()
        Assert.True(New ListViewItemComparer(1, SortOrder.Descending, Mode.Integer).Compare(m_early, m_late) > 0)
        Assert.Equal(0, New ListViewItemComparer(1, SortOrder.None, Mode.Integer).Compare(m_early, m_late))
    End Sub

    <Fact>
    Public Sub ColumnModesOverrideModeForTheirColumns()
        ' As strings "9" sorts after "10"; the column's Integer mode wins.
        Dim comparer As New ListViewItemComparer(1, SortOrder.Ascending, Mode.String) With {.ColumnModes = {Mode.String, Mode.Integer}}
        Assert.True(comparer.Compare(m_early, m_late) < 0)
        Assert.Equal(Mode.Integer, comparer.Mode)
    End Sub

    <Fact>
    Public Sub SameColumnTwiceFlipsTheOrderAndAnotherColumnKeepsIt()
        Dim comparer As New ListViewItemComparer()
        comparer.Column = 0
        Assert.Equal(SortOrder.Descending, comparer.Order)
        comparer.Column = 1
        Assert.Equal(SortOrder.Descending, comparer.Order)
        comparer.Column = 1
        Assert.Equal(SortOrder.Ascending, comparer.Order)
        comparer.Order = SortOrder.None
        comparer.Column = 1
        Assert.Equal(SortOrder.None, comparer.Order)
    End Sub
End Class
