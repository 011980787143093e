' Formats an eight-digit year-month-day string as Chinese-style date text with 年, 月 and 日
' separators.
Imports System
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
Public Class DateStringConverter : Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' Nothing throws here, since ToString is called without a null check.
        Dim source = value.ToString
        ' Example: "12345678" gives "1234年56月78日". Characters after the eighth are dropped, and
        ' shorter strings pass through unchanged.
        If source.Length >= 8 Then
            Return $"{source.Substring(0, 4)}年{source.Substring(4, 2)}月{source.Substring(6, 2)}日"
        Else
            Return source
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return False
    End Function
End Class
End Namespace
