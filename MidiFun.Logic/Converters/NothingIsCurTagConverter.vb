' Passes the bound value through unchanged, substituting a fixed placeholder label only when the
' value is Nothing.
Imports System
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
Public Class NothingIsCurTagConverter : Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' Only Nothing is replaced, so an empty string still shows as empty.
        If value Is Nothing Then
            Return "示例品牌"
        Else
            Return value
        End If
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        ' ConvertBack returns 0 regardless of input, so the view never writes a meaningful value
        ' back.
        Return 0
    End Function
End Class
End Namespace
