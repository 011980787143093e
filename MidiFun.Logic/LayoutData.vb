' Holds the result of a layout pass: how many children are visible, the size given to each cell,
' and the grid's row and column counts. Outside code can read the four values but can set them
' only through the constructor, so a value stays unchanged once it is built.
Imports Xamarin.Forms

Friend Structure LayoutData
    Private _VisibleChildCount As Integer
    Private _CellSize As Size
    Private _Rows As Integer
    Private _Columns As Integer
    Public Property VisibleChildCount As Integer
        Get
            Return _VisibleChildCount
        End Get
        Private Set(value As Integer)
            _VisibleChildCount = value
        End Set
    End Property
    Public Property CellSize As Size
        Get
            Return _CellSize
        End Get
        Private Set(value As Size)
            _CellSize = value
        End Set
    End Property
    Public Property Rows As Integer
        Get
            Return _Rows
        End Get
        Private Set(value As Integer)
            _Rows = value
        End Set
    End Property
    Public Property Columns As Integer
        Get
            Return _Columns
        End Get
        Private Set(value As Integer)
            _Columns = value
        End Set
    End Property
    Public Sub New(visibleChildCount As Integer, cellSize As Size, rows As Integer, columns As Integer)
        ' Calling the parameterless constructor first gives all four fields their default values
        ' before the private setters assign them.
        Me.New
        Me.VisibleChildCount = visibleChildCount
        Me.CellSize = cellSize
        Me.Rows = rows
        Me.Columns = columns
    End Sub
End Structure
