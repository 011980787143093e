' Inverts a boolean for bindings; ConvertBack ignores its input and always returns False.
Imports System.Globalization
Imports Xamarin.Forms

Namespace Converters
Public Class BooleanOppsiteConverter
	Implements IValueConverter

	Public Function Convert(value As Object,
								targetType As Type,
								parameter As Object,
								culture As CultureInfo) As Object Implements IValueConverter.Convert
		' CBool turns Nothing into False, so a null source yields True; non-boolean strings throw.
		Return Not CBool(value)
	End Function

	Public Function ConvertBack(value As Object,
									targetType As Type,
									parameter As Object,
									culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
		Return False
	End Function
End Class
End Namespace
