' Builds the children of a WrapLayout from ItemsSource, creating one ItemTemplate view per item
' and binding each view to its item. A new source clears the children and rebuilds them from
' scratch. The event handler kept in SourceChanged follows that source's Add and Remove
' notifications, and it is unhooked again when the source changes. CreateContent runs during the
' rebuild, so the template has to be in place before any non-null source is assigned.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports Xamarin.Forms

Public Class WrapCollection
    Inherits WrapLayout
    ''' <summary>
    ''' 数据源关联数据绑定Prop
    ''' </summary>
    Public Shared Shadows ReadOnly ItemsSourceProperty As BindableProperty = BindableProperty.Create("ItemsSource", GetType(IEnumerable), GetType(StackCollection), Nothing, propertyChanged:=AddressOf ItemsSourceChanged, defaultBindingMode:=BindingMode.TwoWay)
    Public Shared Sub ItemsSourceChanged(bindable As BindableObject, oldValue As Object, newValue As Object)
        With DirectCast(bindable, WrapCollection)
            ' The earlier source's changes no longer reach this control.
            If TypeOf oldValue Is INotifyCollectionChanged Then RemoveHandler DirectCast(oldValue, INotifyCollectionChanged).CollectionChanged, .SourceChanged
            ' Children left over from the previous source are cleared before the new items are
            ' added.
            .Children.Clear()
            If newValue IsNot Nothing Then
                For Each i In newValue
                    ' Every item gets its own new template instance, with the item as its
                    ' BindingContext.
                    Dim o As BindableObject = .ItemTemplate.CreateContent
                    o.BindingContext = i
                    .Children.Add(o)
                Next
                ' Live updates are wired for any source that announces its changes; any other
                ' IEnumerable is shown as it was when assigned.
                If TypeOf newValue Is INotifyCollectionChanged Then
                    ' The delegate is kept in a field so that exactly the same delegate can be
                    ' removed when the source changes later.
                    .SourceChanged = Sub(s, e)
                                                                                                            ' Apart from Add and Remove, notifications such as
                                                                                                            ' Reset, Replace and Move do not change the
                                                                                                            ' children. New views are always appended, ignoring
                                                                                                            ' the insertion index.
                                                                                                            If e.Action = NotifyCollectionChangedAction.Add Then
                                                                                                                For Each i In e.NewItems
                                                                                                                    Dim o As View = .ItemTemplate.CreateContent
                                                                                                                    o.BindingContext = i
                                                                                                                    .Children.Add(o)
                                                                                                                Next
                                                                                                            End If
                                                                                                            If e.Action = NotifyCollectionChangedAction.Remove Then
                                                                                                                For Each o In e.OldItems
                                                                                                                    ' Removing from a copied list means the loop never
                                                                                                                    ' walks the collection it is changing. Any view
                                                                                                                    ' whose BindingContext is the removed object itself
                                                                                                                    ' is dropped, including every view for a duplicated
                                                                                                                    ' item.
                                                                                                                    For Each v In .Children.ToList()
                                                                                                                        If v.BindingContext Is o Then
                                                                                                                            .Children.Remove(v)
                                                                                                                        End If
                                                                                                                    Next
                                                                                                                Next
                                                                                                            End If
                                                                                                        End Sub
                    AddHandler DirectCast(newValue, INotifyCollectionChanged).CollectionChanged, .SourceChanged
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Nothing until a source that raises collection changes is assigned.
    ''' </summary>
    Private SourceChanged As NotifyCollectionChangedEventHandler
    ''' <summary>
    ''' 可绑定的数据源(类型:IENumerable)
    ''' </summary>
    Public Property ItemsSource As IEnumerable
        Get
            Return GetValue(ItemsSourceProperty)
        End Get
        Set(value As IEnumerable)
            SetValue(ItemsSourceProperty, value)
        End Set
    End Property
    ''' <summary>
    ''' 可绑定的数据模板(类型:DataTemplate)
    ''' </summary>
    Public Shared ReadOnly ItemTemplateProperty As BindableProperty = BindableProperty.Create("ItemTemplate", GetType(DataTemplate), GetType(StackCollection), Nothing, defaultBindingMode:=BindingMode.TwoWay)
    Public Property ItemTemplate As DataTemplate
        Get
            Return GetValue(ItemTemplateProperty)
        End Get
        Set(value As DataTemplate)
            SetValue(ItemTemplateProperty, value)
        End Set
    End Property
End Class
