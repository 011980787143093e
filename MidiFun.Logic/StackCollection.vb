' A StackLayout whose children are generated from a bound item list: each item gets a view made
' from ItemTemplate, with that item as its BindingContext. Assigning ItemsSource rebuilds every
' child. If the source raises collection-change notifications, a handler stored in SourceChanged
' keeps the children in step with later Add and Remove changes, and it is detached when the source
' is replaced. ItemTemplate must be set before a non-null ItemsSource, because the rebuild calls
' CreateContent on it straight away.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports Xamarin.Forms

Public Class StackCollection
    Inherits StackLayout
    ''' <summary>
    ''' 数据源关联数据绑定Prop
    ''' </summary>
    Public Shared Shadows ReadOnly ItemsSourceProperty As BindableProperty = BindableProperty.Create("ItemsSource", GetType(IEnumerable), GetType(StackCollection), Nothing, propertyChanged:=AddressOf ItemsSourceChanged, defaultBindingMode:=BindingMode.TwoWay)
    Public Shared Sub ItemsSourceChanged(bindable As BindableObject, oldValue As Object, newValue As Object)
        With DirectCast(bindable, StackCollection)
            ' The earlier source's changes no longer reach this control.
            If TypeOf oldValue Is INotifyCollectionChanged Then RemoveHandler DirectCast(oldValue, INotifyCollectionChanged).CollectionChanged, .SourceChanged
            ' Views made for the earlier source are discarded before the new items are laid out.
            .Children.Clear()
            If newValue IsNot Nothing Then
                For Each i In newValue
                    ' Each item gets a fresh view from the template. Setting its BindingContext to
                    ' the item makes the template's bindings resolve against that item.
                    Dim o As BindableObject = .ItemTemplate.CreateContent
                    o.BindingContext = i
                    .Children.Add(o)
                Next
                ' Change tracking is attached to any source that announces its changes; other
                ' sources are a one-time snapshot.
                If TypeOf newValue Is INotifyCollectionChanged Then
                    ' The handler is stored on this instance so that the next source change can
                    ' detach exactly this delegate.
                    .SourceChanged = Sub(s, e)
                                                                                                            ' Only Add and Remove are handled, so Replace, Move
                                                                                                            ' and Reset leave the children as they are. Added
                                                                                                            ' views always go at the end, whatever index the
                                                                                                            ' items were inserted at.
                                                                                                            If e.Action = NotifyCollectionChangedAction.Add Then
                                                                                                                For Each i In e.NewItems
                                                                                                                    Dim o As View = .ItemTemplate.CreateContent
                                                                                                                    o.BindingContext = i
                                                                                                                    .Children.Add(o)
                                                                                                                Next
                                                                                                            End If
                                                                                                            If e.Action = NotifyCollectionChangedAction.Remove Then
                                                                                                                For Each o In e.OldItems
                                                                                                                    ' Iterating over a snapshot allows views to be
                                                                                                                    ' removed during the loop. Views are matched by
                                                                                                                    ' reference identity, so if one object appears twice
                                                                                                                    ' in the source, removing it once drops both of its
                                                                                                                    ' views.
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
    ''' Stays Nothing until a notifying source has been assigned.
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
