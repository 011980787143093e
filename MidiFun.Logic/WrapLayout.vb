Imports Xamarin.Forms

''' <summary>
''' Lays its children out in equal cells, as many to a row as the width holds, wrapping to the next
''' row. The cell is as large as the largest visible child.
''' </summary>
Public Class WrapLayout
    Inherits Layout(Of View)

    ''' <summary>
    ''' Measures each visible child without constraints and takes the largest width and height as
    ''' one shared cell size, then works out how many cells fit per row.
    ''' </summary>
    Private Function GetLayoutData(width As Double, height As Double) As LayoutData
        Dim visible = Children.Where(Function(c) c.IsVisible).ToList()
        ' With no visible children the default result is returned; LayoutChildren then has nothing
        ' to place, so its zero column count is never divided by.
        If visible.Count = 0 Then Return New LayoutData()
        Dim cell As New Size()
        For Each child In visible
            Dim request = child.Measure(Double.PositiveInfinity, Double.PositiveInfinity).Request
            cell = New Size(Math.Max(cell.Width, request.Width), Math.Max(cell.Height, request.Height))
        Next
        ' An infinite width or zero-width cells put every child in one row. Example: width 250 and
        ' cell width 80 give Floor(3.125) = 3 columns; 7 children then need Ceiling(7/3) = 3 rows.
        Dim columns = If(Double.IsInfinity(width) Or cell.Width = 0, visible.Count, Math.Max(1, CInt(Math.Floor(width / cell.Width))))
        ' Capping at the child count keeps the measured width from including empty cells.
        columns = Math.Min(columns, visible.Count)
        Return New LayoutData(visible.Count, cell, CInt(Math.Ceiling(visible.Count / columns)), columns)
    End Function

    Protected Overrides Function OnMeasure(widthConstraint As Double, heightConstraint As Double) As SizeRequest
        Dim data = GetLayoutData(widthConstraint, heightConstraint)
        Return New SizeRequest(New Size(data.Columns * data.CellSize.Width, data.Rows * data.CellSize.Height))
    End Function

    Protected Overrides Sub LayoutChildren(x As Double, y As Double, width As Double, height As Double)
        Dim data = GetLayoutData(width, height)
        Dim index = 0
        For Each child In Children.Where(Function(c) c.IsVisible)
            ' The index counts only visible children, matching the count used in GetLayoutData, so
            ' cells fill left to right, then row by row.
            Dim row = index \ data.Columns, column = index Mod data.Columns
            LayoutChildIntoBoundingRegion(child, New Rectangle(New Point(x + column * data.CellSize.Width, y + row * data.CellSize.Height), data.CellSize))
            index += 1
        Next
    End Sub
End Class
