' Turns a count into a visibility-style boolean that is True only for values above zero.
Imports System
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
Public Class NewMsgContConverter : Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' Nothing is checked first because CInt would otherwise be given a null count.
        If value Is Nothing Then
            Return False
        Else
            ' Example: 3 gives True; 0 or -2 gives False. CInt rounds decimals and throws on
            ' non-numeric text.
            If CInt(value) > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return 0
    End Function
End Class
End Namespace
