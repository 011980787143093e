Imports Xamarin.Forms

''' <summary>
''' Result of one layout measurement: visible child count, size of each cell, and the grid's rows
''' and columns. Setters are private, so a value is fixed once constructed.
''' </summary>
Friend Structure LayoutData
    Private privateVisibleChildCount As Integer
    Private privateCellSize As Size
    Private privateRows As Integer
    Private privateColumns As Integer
    Public Property VisibleChildCount As Integer
        Get
            Return privateVisibleChildCount
        End Get
        Private Set(value As Integer)
            privateVisibleChildCount = value
        End Set
    End Property
    Public Property CellSize As Size
        Get
            Return privateCellSize
        End Get
        Private Set(value As Size)
            privateCellSize = value
        End Set
    End Property
    Public Property Rows As Integer
        Get
            Return privateRows
        End Get
        Private Set(value As Integer)
            privateRows = value
        End Set
    End Property
    Public Property Columns As Integer
        Get
            Return privateColumns
        End Get
        Private Set(value As Integer)
            privateColumns = value
        End Set
    End Property
    Public Sub New(visibleChildCount As Integer, cellSize As Size, rows As Integer, columns As Integer)
        ' Zeroes all fields before the properties are assigned.
        Me.New
        Me.VisibleChildCount = visibleChildCount
        Me.CellSize = cellSize
        Me.Rows = rows
        Me.Columns = columns
    End Sub
End Structure
