Imports System.Globalization
Imports System.ComponentModel

''' <summary>
''' Expandable converter that lets a DescriptionItem be shown and entered as a string in the
''' property grid.
''' </summary>
Friend Class DescriptionItemConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' to determine if we can convert from the source type
    ''' </summary>
    ''' <param name="context"></param>
    ''' <param name="sourceType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        ' String input is accepted. Other source types are left to the base class.
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)

    End Function

    ''' <summary>
    ''' convert string to objects
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object

        If TypeOf (value) Is String Then
            Try
                ' A new item is built for each conversion. An empty string gives an empty
                ' description, because ConfigFromString ignores zero-length input.
                Dim nl As New DescriptionItem
                ' Convert from string the object's property values
                nl.ConfigFromString(CType(value, String))

                Return nl
            Catch ex As Exception
                ' Any failure is reported as an ArgumentException with a localized message that
                ' contains the input. The original exception is not attached as the inner
                ' exception.
                Throw New ArgumentException(System.String.Format(My.Resources.Resources.sDescriptionConvertError, CType(value, String)))
            End Try
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    ''' <summary>
    ''' convert object to a string
    ''' </summary>
    ''' <param name="context"></param>
    ''' <param name="culture"></param>
    ''' <param name="value">value.  the input value to convert to a string.</param>
    ''' <param name="destinationType">type.  destination type.  if string, then convert to a string, otherwise pass to base class.</param>
    ''' <returns>string representation of Description Object</returns>
    ''' <remarks></remarks>
    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        If destinationType Is GetType(System.String) AndAlso TypeOf value Is DescriptionItem Then
            ' Produces the plain text, not the RTF, so formatting is lost when a value goes
            ' through a string round trip.
            Return (CType(value, DescriptionItem)).ConvertToString()
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

    ''' <summary>
    ''' converts to property grid object data to a string for Property grid consumption.
    ''' </summary>
    ''' <param name="context">context.  type descriptor context.</param>
    ''' <param name="destinationType">type.  string.</param>
    ''' <returns>Boolean.  true if data type is string.  otherwise, pass to base class.</returns>
    ''' <remarks></remarks>
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

        'If you set an "Editor" you need "TypeConverter".
        If destinationType Is GetType(DescriptionItem) Then
            ' Conversion to DescriptionItem is always reported as supported.
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)

    End Function

End Class
