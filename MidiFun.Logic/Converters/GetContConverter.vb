Imports System
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
''' <summary>
''' Turns a bound list into its item count for display; for example, a list holding three entries
''' converts to 3.
''' </summary>
Public Class GetContConverter : Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
        If value Is Nothing Then
            Return 0
        Else
            ' The value must implement IList, otherwise the cast throws. Nothing counts as zero.
            Return DirectCast(value, IList).Count
        End If
    End Function

    ''' <summary>
    ''' Ignores every argument and always returns 0, so any two-way binding writes 0 back to the
    ''' source.
    ''' </summary>
    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return 0
    End Function
End Class
End Namespace
