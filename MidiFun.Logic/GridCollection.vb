' Builds a Xamarin.Forms Grid whose children mirror a bound collection. Setting ItemsSource
' discards the old cells and creates one view per item from ItemTemplate, with the item as that
' view's binding context. If the source raises collection-change notifications, a per-grid handler
' kept in SourceChanged appends views for added items and drops views for removed ones. The
' handler is detached again when the source is replaced. ItemTemplate must be set before
' ItemsSource, because every cell is created from it.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports Xamarin.Forms
Public Class GridCollection
    Inherits Grid
    ' 注册数据源属性，用于绑定集合数据。
    Public Shared Shadows ReadOnly ItemsSourceProperty As BindableProperty = BindableProperty.Create(NameOf(ItemsSource), GetType(IEnumerable), GetType(GridCollection), Nothing, BindingMode.OneWay, Nothing, AddressOf ItemsSourceChanged)
    Public Shared ReadOnly ItemTemplateProperty As BindableProperty = BindableProperty.Create(NameOf(ItemTemplate), GetType(DataTemplate), GetType(GridCollection), Nothing, BindingMode.OneWay)
    Public Property ItemsSource() As IEnumerable
        Get
            Return GetValue(ItemsSourceProperty)
        End Get

        Set(ByVal value As IEnumerable)
            SetValue(ItemsSourceProperty, value)
        End Set
    End Property
    Public Property ItemTemplate() As DataTemplate
        Get
            Return GetValue(ItemTemplateProperty)
        End Get

        Set(ByVal value As DataTemplate)
            SetValue(ItemTemplateProperty, value)
        End Set
    End Property
    ' 数据源改变的处理方法，用于添加新的UI组件到流式布局中。
    Public Shared Sub ItemsSourceChanged(ByVal bindable As BindableObject, ByVal oldValue As Object, ByVal newValue As Object)
        Dim grid As GridCollection = CType(bindable, GridCollection)
        ' The cells and the change handler of an earlier source go first; no source leaves the grid empty.
        If TypeOf oldValue Is INotifyCollectionChanged Then RemoveHandler CType(oldValue, INotifyCollectionChanged).CollectionChanged, grid.SourceChanged
        grid.Children.Clear()
        If newValue Is Nothing Then Return
        For Each cellModel In (CType(newValue, IEnumerable))
            ' 根据实际情况创建UI对象。
            Dim cell As BindableObject = CType(grid.ItemTemplate.CreateContent(), BindableObject)
            cell.BindingContext = cellModel
            grid.Children.Add(cell)
        Next
        ' 注册集合数据变更事件处理方法。
        grid.SourceChanged = Sub(s, e)
            ' UI数据添加处理。
            If e.Action = NotifyCollectionChangedAction.Add Then
                For Each cellModel In (e.NewItems)
                    ' Added items are appended at the end of Children whatever their index in the
                    ' source, and Replace, Move and Reset actions are not handled.
                    Dim cell = CType(grid.ItemTemplate.CreateContent(), View)
                    cell.BindingContext = cellModel
                    grid.Children.Add(cell)
                Next
            End If
            ' UI数据移除处理。
            If e.Action = NotifyCollectionChangedAction.Remove Then
                For Each cellModel In (e.OldItems)
                    For Each view As View In grid.Children
                        ' Matching is by reference, so only the first view bound to that exact
                        ' item is removed, and Exit For stops the enumeration right after Children
                        ' was modified.
                        If view.BindingContext Is cellModel Then
                            grid.Children.Remove(view)
                            Exit For
                        End If
                    Next
                Next
            End If
        End Sub
        If TypeOf newValue Is INotifyCollectionChanged Then AddHandler CType(newValue, INotifyCollectionChanged).CollectionChanged, grid.SourceChanged
    End Sub
    ''' <summary>
    ''' Stays Nothing until the first non-null source is set.
    ''' </summary>
    Private SourceChanged As NotifyCollectionChangedEventHandler
End Class
