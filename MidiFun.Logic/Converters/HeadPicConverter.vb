' Maps a sender-head string to an avatar image file name; ConvertBack returns an empty string.
Imports System
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
Public Class HeadPicConverter : Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' value.ToString throws on Nothing. Every sender other than "sys" and "bradador", including
        ' "user", gets iconc.png.
        If value.ToString = "sys" Then
            ' The mapping is not by name: "sys" yields bradador.png while "bradador" yields
            ' icon.png. Matches are exact and case-sensitive.
            Return "bradador.png"
        ElseIf value.ToString = "bradador" Then
            Return "icon.png"
        Else
            Return "iconc.png"
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return ""
    End Function
End Class
End Namespace
