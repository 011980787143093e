Imports System.Collections.ObjectModel
Imports MidiFun.Logic
Imports MidiFun.Logic.Converters
Imports Xamarin.Forms
Imports Xunit

Public Class ViewPartsTests
    Public Sub New()
        TestHost.Start()
    End Sub

    ''' <summary>
    ''' Every converter is called with an Object target and the invariant culture, so the results do
    ''' not depend on the machine's locale.
    ''' </summary>
    Private Shared Function Convert(converter As IValueConverter, value As Object, Optional parameter As Object = Nothing) As Object
        Return converter.Convert(value, GetType(Object), parameter, Globalization.CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub ConvertersFollowTheirRules()
        ' A 14-digit timestamp becomes year, month and day with Chinese date marks, and a shorter
        ' string passes through unchanged.
        Assert.Equal(Of Object)("2026年12月15日", Convert(New DateStringConverter(), "20261215093000"))
        Assert.Equal(Of Object)("2026", Convert(New DateStringConverter(), "2026"))

        ' Each sender key maps to its own image name.
        Assert.Equal(Of Object)("bradador.png", Convert(New HeadPicConverter(), "sys"))
        Assert.Equal(Of Object)("icon.png", Convert(New HeadPicConverter(), "bradador"))
        Assert.Equal(Of Object)("iconc.png", Convert(New HeadPicConverter(), "user"))

        ' Nothing and zero both count as having no new messages.
        Assert.Equal(Of Object)(False, Convert(New NewMsgContConverter(), Nothing))
        Assert.Equal(Of Object)(False, Convert(New NewMsgContConverter(), 0))
        Assert.Equal(Of Object)(True, Convert(New NewMsgContConverter(), 3))

        ' Nothing counts as zero items, and a list gives its Count.
        Assert.Equal(Of Object)(0, Convert(New GetContConverter(), Nothing))
        Assert.Equal(Of Object)(2, Convert(New GetContConverter(), New List(Of String) From {"a", "b"}))

        Dim item As New DataHelper.CodeItem With {.title = "曲"}
        ' The parameter names the property to read. An unknown name, or a Nothing source, gives
        ' Nothing.
        Assert.Equal(Of Object)("曲", Convert(New GetPropertyConverter(), item, "title"))
        Assert.Null(Convert(New GetPropertyConverter(), item, "nothere"))
        Assert.Null(Convert(New GetPropertyConverter(), Nothing, "title"))

        Assert.Equal(Of Object)(False, Convert(New BooleanOppsiteConverter(), True))
        ' Nothing is treated as False before it is negated.
        Assert.Equal(Of Object)(True, Convert(New BooleanOppsiteConverter(), Nothing))

        ' Only Nothing is replaced by the fixed label. An empty string comes back as it is.
        Assert.Equal(Of Object)("示例品牌", Convert(New NothingIsCurTagConverter(), Nothing))
        Assert.Equal(Of Object)("", Convert(New NothingIsCurTagConverter(), ""))

        ' Selected gives the accent color, and unselected or Nothing gives grey. The second
        ' converter uses a different accent.
        Assert.Equal(Of Object)(Color.FromHex("00B564"), Convert(New IsSelectedColorConverter(), True))
        Assert.Equal(Of Object)(Color.FromHex("666666"), Convert(New IsSelectedColorConverter(), Nothing))
        Assert.Equal(Of Object)(Color.FromHex("2257ED"), Convert(New IsSelectedColorConverter2(), True))
        Assert.Equal(Of Object)(Color.FromHex("666666"), Convert(New IsSelectedColorConverter2(), False))
    End Sub

    Public Shared ReadOnly Property Layouts As TheoryData(Of String)
        Get
            Return New TheoryData(Of String) From {"stack", "wrap", "grid"}
        End Get
    End Property

    <Theory>
    <MemberData(NameOf(Layouts))>
    Public Sub CollectionLayoutsFollowTheirItems(kind As String)
        ' The layout is typed as Object so that the three collection types can share one
        ' late-bound test body.
        Dim layout As Object = If(kind = "stack", New StackCollection(), If(kind = "wrap", CType(New WrapCollection(), Object), New GridCollection()))
        ' Each item gets its own Label, and the item becomes that Label's BindingContext.
        layout.ItemTemplate = New DataTemplate(Function() New Label())
        Dim a As New Object, b As New Object, c As New Object
        Dim items As New ObservableCollection(Of Object) From {a, b}
        layout.ItemsSource = items

        Dim children As IList(Of View) = layout.Children
        Assert.Equal({a, b}, children.Select(Function(v) v.BindingContext))
        ' Adds and removes on the source show up in the children in the same order.
        items.Add(c)
        Assert.Equal({a, b, c}, children.Select(Function(v) v.BindingContext))
        items.Remove(a)
        Assert.Equal({b, c}, children.Select(Function(v) v.BindingContext))

        ' A typed source is followed too; the earlier source and its cells are let go.
        Dim typed As New ObservableCollection(Of String) From {"x"}
        layout.ItemsSource = typed
        ' Once the source is replaced, adding to the old collection must leave the children
        ' unchanged.
        items.Add(a)
        typed.Add("y")
        Assert.Equal({"x", "y"}, children.Select(Function(v) v.BindingContext))
        ' Setting the source to Nothing removes every child.
        layout.ItemsSource = Nothing
        Assert.Empty(children)
    End Sub

    <Fact>
    Public Sub WrapLayoutWrapsEqualCellsIntoRows()
        Dim layout As New WrapCollection With {.ItemTemplate = New DataTemplate(Function() New BoxView With {.WidthRequest = 30, .HeightRequest = 20})}
        layout.ItemsSource = New ObservableCollection(Of Object) From {1, 2, 3, 4, 5}
        ' Two 30-wide cells fit in 70, so five items take three rows.
        Assert.Equal(New Size(60, 60), layout.Measure(70, Double.PositiveInfinity).Request)
        ' With unbounded width all five 30-by-20 cells sit in one row, 150 wide and 20 high.
        Assert.Equal(New Size(150, 20), layout.Measure(Double.PositiveInfinity, Double.PositiveInfinity).Request)
    End Sub
End Class
