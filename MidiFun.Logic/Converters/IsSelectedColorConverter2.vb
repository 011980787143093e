Imports System
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
''' <summary>
''' Copies IsSelectedColorConverter's flag-to-Color mapping; only the colour for a true value
''' differs.
''' </summary>
Public Class IsSelectedColorConverter2 : Implements IValueConverter

    ''' <summary>
    ''' Zero, Nothing or "False" all give 666666, and any value CBool cannot convert throws instead
    ''' of falling back.
    ''' </summary>
    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' Same rule as IsSelectedColorConverter, but with the highlight 2257ED.
        Return If(CBool(value), Color.FromHex("2257ED"), Color.FromHex("666666"))
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return False
    End Function
End Class
End Namespace
