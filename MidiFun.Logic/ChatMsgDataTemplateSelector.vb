' Chooses the chat bubble template for each item: "outgoing" messages get MyMsgDataTemplate, all
' others get MsgDataTemplate.
Imports System
Imports Xamarin.Forms

Public Class ChatMsgDataTemplateSelector : Inherits DataTemplateSelector

    Public Property MyMsgDataTemplate As DataTemplate
    Public Property MsgDataTemplate As DataTemplate

    ' Return the appropriate data template, depending on item value
    Protected Overrides Function OnSelectTemplate(item As Object, container As BindableObject) As DataTemplate
        If item Is Nothing Then
            Return Nothing
        End If

        ' DirectCast throws if the item is not a Msg. The comparison is exact and case-sensitive,
        ' so an unset InOutType falls to MsgDataTemplate.
        Return If(DirectCast(item, Msg).InOutType = "outgoing", MyMsgDataTemplate, MsgDataTemplate)
    End Function
End Class
