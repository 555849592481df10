Imports System.Linq
Imports System.Reflection

Public Class GroupBoxTests
    ''' <summary>
    ''' G1: a double-click on the +/- label collapses and expands the box and raises StateChanged once.
    ''' </summary>
    <Fact>
    Public Sub G1_DoubleClickOnTheSignCollapsesAndExpandsKeepingHeights()
        Dim g As New CollapsibleGroupBox.CollapsibleGroupBox With {.Height = 100, .CollapsedHeight = 20}
        Dim states As New List(Of Boolean)
        AddHandler g.StateChanged, Sub(s, e) states.Add(e.IsCollapsed)
        Dim sized As Integer = 0
        AddHandler g.SizeChanged, Sub() sized += 1
        Dim sign = g.Controls.Cast(Of Control).Single(Function(c) c.Text = "-")
        ' OnDoubleClick is protected on Control, so reflection calls it on the sign label to raise
        ' the same DoubleClick a user's double-click would.
        Dim doubleClick = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        doubleClick.Invoke(sign, {EventArgs.Empty})
        Assert.Equal({True}, states)
        Assert.Equal({20, 100}, {g.Height, g.FullHeight})
        ' The collapse goes from 100 to 20 in one step, so SizeChanged fires once while
        ' StateChanged reports True.
        Assert.Equal(1, sized)
        Assert.Equal("+", sign.Text)
        ' While collapsed, a new height does not stick: the box stays at 20, and expanding returns
        ' to the stored 100, not 60.
        g.Height = 60
        Assert.Equal(20, g.Height)
        doubleClick.Invoke(sign, {EventArgs.Empty})
        Assert.Equal({True, False}, states)
        Assert.Equal(100, g.Height)
        Assert.Equal("-", sign.Text)
    End Sub
End Class
