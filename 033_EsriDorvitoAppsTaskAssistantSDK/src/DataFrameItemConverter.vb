Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' Property-grid converter that offers data frame names as an exclusive drop-down list. The list is
''' rebuilt each time the grid asks for values.
''' </summary>
Public Class DataFrameItemConverter
    Inherits StringConverter

    Private arrValues As ArrayList
    Private arrAdded As New ArrayList()

    Private Sub GetDataFrameNames()
        arrValues = Nothing
        arrValues = New ArrayList(StepConfiguration.Instance.GetDataFrameNames())
        ' An empty configuration still gives one selectable entry, the default name from
        ' resources.
        If (arrValues.Count = 0) Then arrValues.Add(My.Resources.Resources.sDataFrameDefaultName)
        ' A single space entry lets the user clear the selection. Contains keeps it from being
        ' added twice.
        If Not arrValues.Contains(" ") Then arrValues.Add(" ")
    End Sub

    Public Sub New()
        MyBase.New()

        GetDataFrameNames()
    End Sub

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        'populate data frame names, an add the empty string so the user can remove dataframe selection
        '   even if the property grid is in alphabetical mode, the sort order must be "categorized". Will not
        '   influence the sort order (number before letters) for string values?
        GetDataFrameNames()
        For Each objAdded As Object In arrAdded
            If Not arrValues.Contains(objAdded) Then arrValues.Add(objAdded)
        Next
        If arrAdded.Count > 0 Then arrValues.Sort()
        Return New TypeConverter.StandardValuesCollection(arrValues)
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim objReturn As Object = Nothing

        If value.GetType() Is GetType(String) Then

            'if the string does not exist in the dataframe name list, add it so that different dataframes can be specified
            ' as a comma delimited string in the sdk stepconfig file.  The SDK dialog reads that value in the DataFrameName
            ' property and therew has to be an item in the list for this dialog.
            '   there isn't an add range method for arraylist, so need to do it one at a time...
            If Not arrValues.Contains(value) Then
                ' An unknown string is added so that a value read from configuration is still a
                ' member of the exclusive list. The list is re-sorted after each addition.
                arrValues.Add(value)
                If Not arrAdded.Contains(value) Then arrAdded.Add(value)
                arrValues.Sort()
            End If


            objReturn = value

        End If

        If objReturn Is Nothing Then
            objReturn = MyBase.ConvertFrom(context, culture, value)
        End If
        Return objReturn

    End Function

End Class
