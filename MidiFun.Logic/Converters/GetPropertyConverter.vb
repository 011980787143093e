' Reads a named public property from the bound object, with the property name given as the
' converter parameter.
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
Public Class GetPropertyConverter : Implements IValueConverter
	Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
		' The chain yields Nothing when the value is Nothing or has no property by that name. The
		' parameter must be non-null.
		Return value?.GetType()?.GetProperty(CStr(parameter))?.GetValue(value)
	End Function

	Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
		Return False
	End Function
End Class
End Namespace
