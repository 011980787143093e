Imports System
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
''' <summary>
''' Maps a selection flag to one of two Color values.
''' </summary>
Public Class IsSelectedColorConverter : Implements IValueConverter

    ''' <summary>
    ''' CBool also converts numbers and strings, so 1 or "True" picks the highlight, and a value it
    ''' cannot convert throws.
    ''' </summary>
    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' CBool treats Nothing as False, so unset values get 666666. True selects 00B564.
        Return If(CBool(value), Color.FromHex("00B564"), Color.FromHex("666666"))
    End Function

    ''' <summary>
    ''' Always returns False, whatever colour comes back.
    ''' </summary>
    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return False
    End Function
End Class
End Namespace
