Imports System.ComponentModel
Imports Esri.Dorvito.Common.Logging


''' <summary>
''' Enables to change the values of the properties of the contained object
''' </summary>
Friend Class PropertyReflection
	''' <summary>
	''' This may be Nothing. Each public method then returns an empty result or False without
	''' touching any properties.
	''' </summary>
	Private mpObject As Object

	''' <summary>
	''' Constructor
	''' </summary>
	''' <param name="objContained">Contained  Object in which the property values should be updated</param>
	Public Sub New(objContained As Object)
		mpObject = objContained
	End Sub
    ''' <summary>
    ''' Transforms a PropertyValue of the given property name to its string representation
    ''' </summary>
    ''' <param name="PropertyName">Name of the Property</param>
    ''' <param name="PropertyValue">Value to transform</param>
    ''' <returns>String representation of PropertyValue for the given PropertyName</returns>
    Public Function ConvertValueToString(PropertyName As String, PropertyValue As Object) As String
        If mpObject Is Nothing Then
            Return ""
        End If

        Dim oProperties As System.ComponentModel.PropertyDescriptorCollection = TypeDescriptor.GetProperties(mpObject)
        For Each oProperty As System.ComponentModel.PropertyDescriptor In oProperties
            ' String.CompareTo uses a case-sensitive, culture-aware comparison. Only the first
            ' property with a matching name is used.
            If oProperty.Name.CompareTo(PropertyName) = 0 Then
                If oProperty.Converter IsNot Nothing AndAlso oProperty.Converter.CanConvertTo(GetType(String)) Then
                    Return oProperty.Converter.ConvertToString(PropertyValue)

                Else
                    'not handled
                    Exit For
                End If
            End If
        Next
        'last try with the standard converter:
        Dim oConverter As TypeConverter = TypeDescriptor.GetConverter(PropertyValue)
        If oConverter.CanConvertTo(GetType(String)) Then
            Return oConverter.ConvertToString(PropertyValue)
        Else
            Return PropertyValue.ToString
        End If

    End Function

	''' <summary>
	''' Sets the value of the given property on the object contained by this instance
	''' </summary>
	''' <param name="PropertyName">Name of the property</param>
	''' <param name="PropertyValue">new value</param>
	''' <returns>True if the property value was succesfully set</returns>
	Public Function SetValue(PropertyName As String, PropertyValue As Object) As Boolean
		If mpObject Is Nothing Then
			Return False
		End If
		Dim bSetDone As Boolean = False
		Dim oProperties As System.ComponentModel.PropertyDescriptorCollection = TypeDescriptor.GetProperties(mpObject)

		For Each oProperty As System.ComponentModel.PropertyDescriptor In oProperties
			If oProperty.Name.CompareTo(PropertyName) = 0 Then
				If oProperty.IsReadOnly Then
					'not handled
					Exit For
				End If
				Try
					oProperty.SetValue(mpObject, PropertyValue)
					' A direct assignment reports True. A value that is set through the
					' converter in the Catch also returns True.
					bSetDone = True
					Exit For
				Catch ex As Exception
					LogException("SetValue [" & PropertyName & "] Exception: ", ex)
					Dim oConverter As TypeConverter = Nothing
					If oProperty.Converter IsNot Nothing Then
						'in case a converter is not found for the type the property must be tried
						'	with the type of the PropertyDefinition

						oConverter = oProperty.Converter
					Else
						oConverter = TypeDescriptor.GetConverter(PropertyValue)
					End If

					If oConverter IsNot Nothing Then
						If oConverter.CanConvertFrom(PropertyValue.GetType()) Then
							' Exceptions from ConvertFrom or from this second SetValue are not
							' caught and reach the caller.
							oProperty.SetValue(mpObject, oConverter.ConvertFrom(PropertyValue))
							bSetDone = True
						Else
							Log("Can't do the conversion for >" & PropertyValue.ToString() & "<")
						End If
					Else
						Log("Can't do the conversion for >" & PropertyValue.ToString() & "<")
					End If
				End Try

				' The loop stops after the first matching property, whether or not the assignment
				' succeeded.
				Exit For
			End If

		Next

		Return bSetDone
	End Function

	''' <summary>
	''' Sets the property values of a group properties
	''' </summary>
	''' <param name="dictProperties">Contains a collection of all property values</param>
	''' <returns>Returns a NameValueCollection with the result of the update of each property</returns>
	Public Function SetValues(dictProperties As ICollection) As Specialized.NameValueCollection
		' Count is read before any other check, so dictProperties must not be Nothing. Every item
		' must be a DictionaryEntry whose Key converts to a String.
		Dim nvcNotUpdatedProperties As New Specialized.NameValueCollection(dictProperties.Count)

		If mpObject Is Nothing Then
			Return nvcNotUpdatedProperties

		End If

		For Each de As DictionaryEntry In dictProperties
			'Set values:
			nvcNotUpdatedProperties.Add(de.Key, SetValue(de.Key, de.Value))
		Next

		Return nvcNotUpdatedProperties
	End Function
    ''' <summary>
    ''' Gets the string representation of the property values of the object contained by this instance
    ''' </summary>
    ''' <returns>Name Value Collection with the string representation of each property of the contained class</returns>
    Public Function GetPropertiesAsStringValue() As Specialized.NameValueCollection
        Dim ncvProperties As New Specialized.NameValueCollection

        If mpObject Is Nothing Then
            Return ncvProperties
        End If

        ' GetValue is called without index arguments, so an indexed public property makes it
        ' throw.
        For Each oProp As Reflection.PropertyInfo In mpObject.GetType.GetProperties
            ncvProperties.Add(oProp.Name, ConvertValueToString(oProp.Name, oProp.GetValue(mpObject, Nothing)))
        Next
        Return ncvProperties
    End Function
	''' <summary>
	''' Gets all property values of the contained object
	''' </summary>
	''' <returns>
	''' Dictionary with all property values. Key is the name of the property and Value
	''' contains the value of the property
	''' </returns>
	Public Function GetPropertyValues() As ICollection
		Dim dictProperties As New Specialized.HybridDictionary
		If mpObject Is Nothing Then
			Return dictProperties
		End If
        For Each oProp As Reflection.PropertyInfo In mpObject.GetType.GetProperties
            dictProperties.Add(oProp.Name, oProp.GetValue(mpObject, Nothing))
        Next

        Return dictProperties
    End Function
    ''' <summary>
    ''' Log a message
    ''' </summary>
    ''' <param name="sMsg">Message to log</param>
    Protected Overridable Sub Log(sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub
    Protected Overridable Sub LogException(sMsg As String, ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class
