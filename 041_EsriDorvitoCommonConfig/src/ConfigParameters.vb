Imports System.Collections
Imports System.Collections.Specialized
Imports System.Text
Imports System.IO
Imports System.Data
Imports System.Xml
Imports Esri.Dorvito.Common.CommonUtils

''' <summary>
''' Configuration parameters class
''' </summary>
''' <remarks></remarks>
Public Class ConfigParameters
    Implements IComparable

    Private msSectionName As String
    ''' <summary>
    ''' Created by the constructors and replaced only by CopyTo(IDictionary). It usually holds
    ''' String values, but a dictionary copied in can bring other types, which the readers
    ''' convert on the way out.
    ''' </summary>
    Private mdictParam As IDictionary

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This constructor should not be used to create an instance of ConfigParameters, 
    ''' use one of the other constructors that pass in parameters instead.
    ''' </summary>
    ''' <remarks>
    ''' Because ConfigParameters implements it own ReadOnly properties (ReadString(...), ReadLong(...), ReadInteger(...), etc.)
    ''' that are based on the values within the Dictionary and the OS hides the definition on the Base class if an override is not used.
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub New()

    End Sub

    ''' <summary>
    ''' A Config Parameter object with a specific name
    ''' </summary>
    ''' <param name="strName"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strName As String)
        Me.New(strName, DictionaryHelper.NVCToDict(Nothing, False))
    End Sub

    ''' <summary>
    ''' A Config Parameters object as a copy of another
    ''' </summary>
    ''' <param name="pParams">the object to be copied</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pParams As ConfigParameters)
        ' The copy gets its own dictionary through the dictionary constructor, so adding or
        ' removing keys on either object later does not affect the other.
        Me.New(pParams.SectionName, pParams.RawParameters)
    End Sub

    ''' <summary>
    ''' A configuration Parameters object created from a Name Value Collection
    ''' </summary>
    ''' <param name="strName"></param>
    ''' <param name="nvcParams"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strName As String, ByVal nvcParams As NameValueCollection)
        Me.New(strName, DictionaryHelper.NVCToDict(nvcParams, True))
    End Sub

    ''' <summary>
    ''' A configuration Parameters object created from a dictionary
    ''' </summary>
    ''' <param name="strName"></param>
    ''' <param name="dictParams"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strName As String, ByVal dictParams As IDictionary)
        msSectionName = strName
        ' Each instance owns a new HybridDictionary, so adding or removing keys in the source
        ' dictionary later does not affect this one. Its default comparer is case-sensitive,
        ' which makes HasParameter, Remove and the Read properties case-sensitive. A Nothing
        ' dictParams throws on Count.
        mdictParam = New Specialized.HybridDictionary(dictParams.Count)
        DictionaryHelper.CopyShallowDictToDict(dictParams, mdictParam)
    End Sub

    ''' <summary>
    ''' Name for this Section of Parameters.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ReadOnly Property SectionName() As String
        Get
            Return msSectionName
        End Get
    End Property

    ''' <summary>
    ''' Returns a reference to the Dictionary of Parameters.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Values are copied, not referenced.</remarks>
    ReadOnly Property RawParameters() As IDictionary
        Get
            ' This is the live dictionary, not a copy. Writes through it change this instance,
            ' which is how TransformParameters updates values in place.
            Return mdictParam
        End Get
    End Property

    ''' <summary>
    ''' Convert the Dictionary of Parameters to a DataTable, while preserving the stored values (ToString() is not called).
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ReadOnly Property DataSource() As DataTable
        Get
            Return DictionaryHelper.DictToDataTable(mdictParam)
        End Get
    End Property

    ''' <summary>
    ''' Converts the Dictionary of Parameters to an XML formatted string.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    ReadOnly Property XML() As String
        Get
            ' Includes the XML declaration. WriteToXML(False) gives the element alone, for
            ' placing inside a larger document.
            Return WriteToXML(True)
        End Get
    End Property

    ''' <summary>
    ''' Returns a String representation of the Contents of the Dictionary of Parameters.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Overloads Function ToString() As String
        ' Call
        Return WriteToString()
    End Function

    ''' <summary>
    ''' Duplicates the Data from the 'source' into this instance.
    ''' </summary>
    ''' <param name="pSource">The Parameter Dictionary from the 'source'.</param>
    ''' <remarks>The 'Value' at each 'Key' is Overwritten with the 'source' value.</remarks>
    Public Sub CopyFrom(ByVal pSource As ConfigParameters)
        ' Call
        DictionaryHelper.CopyShallowDictToDict(pSource.RawParameters, mdictParam)
    End Sub

    ''' <summary>
    ''' Duplicates the Data from the 'source' into this instance.
    ''' </summary>
    ''' <param name="dictSource">The Parameter Dictionary from the 'source'.</param>
    ''' <remarks></remarks>
    Public Sub CopyFrom(ByVal dictSource As IDictionary)
        ' Call
        DictionaryHelper.CopyShallowDictToDict(dictSource, mdictParam)
    End Sub

    ''' <summary>
    ''' Duplicates the Data into the 'target'.
    ''' </summary>
    ''' <param name="pTarget">The target to copy the data into.</param>
    ''' <remarks></remarks>
    Public Sub CopyTo(ByVal pTarget As ConfigParameters)
        ' Call
        pTarget.CopyFrom(Me)
    End Sub

    ''' <summary>
    ''' Duplicates the Data into the 'target'.
    ''' </summary>
    ''' <param name="dictTarget">The target to copy the data into.</param>
    ''' <remarks></remarks>
    Public Sub CopyTo(ByVal dictTarget As IDictionary)
        ' Copy the data
        mdictParam = DictionaryHelper.CopyShallowDictToDict(mdictParam, dictTarget)
    End Sub

    ''' <summary>
    ''' Duplicates the Data from the 'sources' into a single new instance.
    ''' </summary>
    ''' <param name="Params">A list of sources to combine.</param>
    ''' <returns></returns>
    ''' <remarks>The 'Value' at each 'Key' is Overwritten with the last 'source' value.</remarks>
    Public Shared Function CombineParameters(ByVal ParamArray Params() As ConfigParameters) As ConfigParameters
        Dim ndxSource As Integer
        Dim pSource, pTarget As ConfigParameters
        ' With no arguments the result is Nothing. With one argument, that same instance is
        ' returned.
        pTarget = Nothing
        ' If no ConfigParameters were passed
        If Params.Length = 0 Then
            ' then return nothing
            Return pTarget
        End If
        ' Process each ConfigParameters
        For ndxSource = 0 To Params.Length - 1
            ' The first source is not copied. Params(0) itself becomes the result, so it takes
            ' in the entries of every later source and ends with the last section name.
            ' Callers that need Params(0) unchanged must pass a copy. Every element after the
            ' first non-Nothing one must be non-Nothing, because CopyTo is called on it, and
            ' the last element must be non-Nothing for the name to be read.
            pSource = Params(ndxSource)
            ' Has a target been defined?
            If pTarget Is Nothing Then
                ' No, then we copy a reference of the source as our target
                pTarget = pSource
            Else
                ' Yes, then copy the source into our target
                pSource.CopyTo(pTarget)
            End If
        Next
        ' The name assumes the 'last' ConfigParameters Name
        pTarget.msSectionName = Params(Params.Length - 1).SectionName
        ' Return a reference to the combined ConfigParameters
        Return pTarget
    End Function

    ''' <summary>
    ''' Returns the String value at the given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The String value at the given parameter's name</returns>
    ''' <remarks>If not found, an empty string is returned.</remarks>
    Default Public ReadOnly Property ReadString(ByVal sParameterName As String) As String
        Get
            ' This is the default property, so params("Name") reads a string and never returns
            ' Nothing.
            Return Me.ReadValue(sParameterName)
        End Get
    End Property

    ''' <summary>The String value at the given parameter's name, as the default property reads it.</summary>
    Public ReadOnly Property Item(ByVal sParameterName As String) As String
        Get
            Return ReadString(sParameterName)
        End Get
    End Property

    ''' <summary>
    ''' Returns the Long value at the given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The Long value at the given parameter's name</returns>
    ''' <remarks>If not found, or empty, returns 0</remarks>
    Public ReadOnly Property ReadLong(ByVal sParameterName As String) As Long
        Get
            Dim sValue As String = Me.ReadValue(sParameterName)
            ' IIf evaluates both arms, and CLng parses the trimmed text with VB rules. " 42 "
            ' gives 42. "2.5" rounds half to even to 2, and "3.5" to 4. Non-numeric text such
            ' as "abc" throws InvalidCastException rather than returning 0.
            Return CLng(IIf(sValue.Trim.Length > 0, sValue.Trim, "0"))
        End Get
    End Property

    ''' <summary>
    ''' Returns the Integer value at the given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The Integer value at the given parameter's name</returns>
    ''' <remarks>If not found, or empty, returns 0</remarks>
    Public ReadOnly Property ReadInteger(ByVal sParameterName As String) As Integer
        Get
            Dim sValue As String = Me.ReadValue(sParameterName)
            ' Only a missing or blank value becomes 0. Text outside the Integer range, such as
            ' "3000000000", throws OverflowException.
            Return CInt(IIf(sValue.Trim.Length > 0, sValue.Trim, "0"))
        End Get
    End Property

    ''' <summary>
    ''' Returns the Short value at the given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The Short value at the given parameter's name</returns>
    ''' <remarks>If not found, or empty, returns 0</remarks>
    Public ReadOnly Property ReadShort(ByVal sParameterName As String) As Short
        Get
            Dim sValue As String = Me.ReadValue(sParameterName)
            ' Short holds -32768 to 32767, so "40000" throws OverflowException.
            Return CShort(IIf(sValue.Trim.Length > 0, sValue.Trim, "0"))
        End Get
    End Property

    ''' <summary>
    ''' Returns the Double value at the given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The Double value at the given parameter's name</returns>
    ''' <remarks>If not found, or empty, returns 0</remarks>
    Public ReadOnly Property ReadDouble(ByVal sParameterName As String) As Double
        Get
            Dim sValue As String = Me.ReadValue(sParameterName)
            ' CDbl reads the text with the current culture's decimal separator, matching CStr
            ' in WriteDouble. A value written under one culture may read differently, or fail,
            ' under another.
            Return CDbl(IIf(sValue.Trim.Length > 0, sValue.Trim, "0"))
        End Get
    End Property

    ''' <summary>
    ''' Returns the Decimal value at the given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The Decimal value at the given parameter's name</returns>
    ''' <remarks>If not found, or empty, returns 0</remarks>
    Public ReadOnly Property ReadDecimal(ByVal sParameterName As String) As Decimal
        Get
            Dim sValue As String = Me.ReadValue(sParameterName)
            ' CDec also follows the current culture, matching CStr in WriteDecimal.
            Return CDec(IIf(sValue.Trim.Length > 0, sValue.Trim, "0"))
        End Get
    End Property

    ''' <summary>
    ''' Returns the Boolean value at the given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The Boolean value at the given parameter's name</returns>
    ''' <remarks>If not found, or empty, returns false</remarks>
    Public ReadOnly Property ReadBoolean(ByVal sParameterName As String) As Boolean
        Get
            ' Read the String that represents the Boolean
            Dim sValue As String = Me.ReadValue(sParameterName)
            ' Convert this value to Boolean
            Return CBool(IIf(sValue.Trim.Length > 0, sValue.Trim, "false"))
        End Get
    End Property

    ''' <summary>
    ''' Returns the value from a valid parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to read</param>
    ''' <value></value>
    ''' <returns>The String value at the given parameter's name</returns>
    ''' <remarks>If not found, an empty string is returned.</remarks>
    Public ReadOnly Property ReadValue(ByVal sParameterName As String) As String
        Get
            ' A missing key, a stored Nothing and a stored empty string all read as empty
            ' here, so use HasParameter to tell a missing key apart. A stored non-string value
            ' goes through VB string conversion, which throws InvalidCastException for types
            ' it cannot convert. A Nothing name throws rather than returning empty.
            Dim sValue As String
            ' Is there an Parameter with this name?
            If Not mdictParam.Contains(sParameterName) Then
                ' No, then return an empty string
                Return String.Empty
            End If
            ' Get the value of the parameter at the given key location
            sValue = mdictParam(sParameterName)
            ' Was the value Nothing?
            If sValue Is Nothing Then
                ' Yes, then return an empty string
                sValue = String.Empty
            End If
            ' Return the parameter as a string
            Return sValue
        End Get
    End Property

    ''' <summary>
    ''' Adds or Updates a string value for a given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The parameter's name</param>
    ''' <param name="Value">The String value to write</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteString(ByVal sParameterName As String) As String
        Set(ByVal Value As String)
            Me.WriteValue(sParameterName) = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds or Updates a Long value for a given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The parameter's name</param>
    ''' <param name="Value">The Long value to write</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteLong(ByVal sParameterName As String) As Long
        Set(ByVal Value As Long)
            Me.WriteValue(sParameterName) = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' Adds or Updates a Integer value for a given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The parameter's name</param>
    ''' <param name="Value">The Integer value to write</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteInteger(ByVal sParameterName As String) As Integer
        Set(ByVal Value As Integer)
            Me.WriteValue(sParameterName) = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' Adds or Updates a Short value for a given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The parameter's name</param>
    ''' <param name="Value">The Short value to write</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteShort(ByVal sParameterName As String) As Short
        Set(ByVal Value As Short)
            Me.WriteValue(sParameterName) = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' Adds or Updates a Double value for a given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The parameter's name</param>
    ''' <param name="Value">The Double value to write</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteDouble(ByVal sParameterName As String) As Double
        Set(ByVal Value As Double)
            ' CStr formats with the current culture, so the stored text is meant to be read
            ' back by ReadDouble under the same culture.
            Me.WriteValue(sParameterName) = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' Adds or Updates a Decimal value for a given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The parameter's name</param>
    ''' <param name="Value">The Decimal value to write</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteDecimal(ByVal sParameterName As String) As Decimal
        Set(ByVal Value As Decimal)
            Me.WriteValue(sParameterName) = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' Adds or Updates a Boolean value for a given parameter's name
    ''' </summary>
    ''' <param name="sParameterName">The parameter's name</param>
    ''' <param name="Value">The Boolean value to write</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteBoolean(ByVal sParameterName As String) As Boolean
        Set(ByVal Value As Boolean)
            ' CStr gives "True" or "False", which CBool in ReadBoolean reads back.
            Me.WriteValue(sParameterName) = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' Writes an value at the given key name to dictionary of parameters
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to write</param>
    ''' <param name="Value">The value to write as a string</param>
    ''' <remarks></remarks>
    Public WriteOnly Property WriteValue(ByVal sParameterName As String) As String
        Set(ByVal Value As String)
            ' Empty Value?
            If Value Is Nothing Then
                ' Yes, then set to an empty string
                Value = String.Empty
            End If
            ' Write the value to the dictionary, creates an entry if not found, or updates an existing entry
            mdictParam(sParameterName) = Value
        End Set
    End Property

    ''' <summary>
    ''' Does a given parameter exist in the dictionary of parameters
    ''' </summary>
    ''' <param name="sParameterName">The name of the parameter to check for existence</param>
    ''' <returns>True if the parameter exists else False</returns>
    ''' <remarks>The comparison is Case Sensitive</remarks>
    Public Function HasParameter(ByVal sParameterName As String) As Boolean
        ' Call
        Return mdictParam.Contains(sParameterName)
    End Function

    ''' <summary>
    ''' Read a Section (Name based) of Parameters from a Registry location.
    ''' </summary>
    ''' <param name="strName">Name to assign to this section of parameters.</param>
    ''' <param name="sRegKey">The Registry key to read or modify.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadFromRegistry(ByVal strName As String, ByVal sRegKey As String) As ConfigParameters
        Return New ConfigParameters(strName, NVCHelper.ReadNVCFromRegistry(sRegKey))
    End Function

    ''' <summary>
    ''' Read a Section (Name based) of Parameters from a XML string.
    ''' </summary>
    ''' <param name="strName">Name to assign to this section of parameters.</param>
    ''' <param name="strXML"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadFromXMLString(ByVal strName As String, ByVal strXML As String) As ConfigParameters
        ' A Nothing strXML throws NullReferenceException on Trim, and blank text throws
        ' ApplicationException. Any failure inside the Try below is rethrown as
        ' ApplicationException. XML that yields no tables leaves nvcParam Nothing.
        Dim nvcParam As NameValueCollection = Nothing, reader As XmlReader, ds As DataSet
        ' Does it exist?
        If Not strXML.Trim.Length > 0 Then
            ' No, then throw an exception
            Throw New ApplicationException("No xml was provided.")
        End If
        ' Only the first table the DataSet infers is used, and other tables in the text are
        ' ignored. Errors from DataTableToNVC are rethrown too.
        Try
            ' Create a XML reader
            reader = XmlReader.Create(New StringReader(strXML))
            ds = New DataSet
            ' Read it into a dataset
            ds.ReadXml(reader)
            ' Does it have any tables
            If ds.Tables.Count > 0 Then
                ' Call
                nvcParam = NVCHelper.DataTableToNVC(ds.Tables(0))
            End If
        Catch ex As Exception
            ' Report the failure
            Throw New ApplicationException("Unable to read the xml.", ex)
        End Try
        ' Return a reference to the Configuration Parameters
        Return New ConfigParameters(strName, nvcParam)
    End Function

    ''' <summary>
    ''' Read a Section (Name based) of Parameters from a XML file.
    ''' </summary>
    ''' <param name="strName">Name to assign to this section of parameters.</param>
    ''' <param name="strXMLConfigFile">XML configuration filename to read or modify.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadFromXMLFile(ByVal strName As String, ByVal strXMLConfigFile As String) As ConfigParameters
        ' File.Exists also returns False when the caller has no permission for the path, so
        ' that case is reported as a missing file.
        Dim nvcParam As NameValueCollection = Nothing, ds As DataSet
        ' Does it exist?
        If Not strXMLConfigFile.Trim.Length > 0 Then
            ' No, then throw an exception
            Throw New ApplicationException("No xml file name was provided.")
        End If
        ' Does it exist?
        If Not File.Exists(strXMLConfigFile) Then
            ' No, then throw an exception
            Throw New ApplicationException("The xml configuration file '" & strXMLConfigFile & "' does not exist.")
        End If
        ' Open and parse errors are rethrown as ApplicationException, so a malformed file, or
        ' one that cannot be opened after the existence check, is reported to the caller.
        Try
            ds = New DataSet
            ' Read the if from the XML file into a dataset
            Using reader As XmlReader = XmlReader.Create(strXMLConfigFile)
                ' The Using block closes the file even when ReadXml throws.
                ds.ReadXml(reader)
            End Using
            ' Does it have any tables
            If ds.Tables.Count > 0 Then
                ' Call
                nvcParam = NVCHelper.DataTableToNVC(ds.Tables(0))
            End If
        Catch ex As Exception
            ' Report the failure
            Throw New ApplicationException("Unable to read the xml configuration file '" & strXMLConfigFile & "'.", ex)
        End Try
        ' Return a reference to the Configuration Parameters
        Return New ConfigParameters(strName, nvcParam)
    End Function

    ''' <summary>
    ''' Read a Section (Name based) of Parameters from a Database table.
    ''' </summary>
    ''' <param name="strName">Name to assign to this section of parameters.</param>
    ''' <param name="strTableConnectString">Database TableName based connection string to read or modify.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReadFromDatabase(ByVal strName As String, ByVal strTableConnectString As String) As ConfigParameters
        ' Call
        Throw New NotImplementedException("'ReadFromDatabase' is not implemented.")
    End Function

    ''' <summary>
    ''' Clears all parameters from the Dictionary.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        ' Call
        mdictParam.Clear()
    End Sub

    ''' <summary>
    ''' Removes a Parameter at the given key location
    ''' </summary>
    ''' <param name="sKey">The parameter key to be removed from the Dictionary.</param>
    ''' <remarks>This key is Case Sensitive.</remarks>
    Public Sub Remove(ByVal sKey As String)
        ' Is an entry at the given key location
        If mdictParam.Contains(sKey) Then
            ' Yes, then remove it
            mdictParam.Remove(sKey)
        End If
    End Sub

    ''' <summary>
    ''' Updates entire Dictionary.
    ''' </summary>
    ''' <param name="dictSource">The Parameter Dictionary from the 'source'.</param>
    ''' <remarks>The 'Value' at each 'Key' is Overwritten with the 'source' value.</remarks>
    Public Sub Replace(ByVal dictSource As IDictionary)
        ' Keys missing from dictSource are kept, and only keys it contains are added or
        ' overwritten. Values are stored as strings. A Nothing value is stored as the literal
        ' text "<null>", which ReadValue then returns as is rather than as empty.
        Dim sDictKey, sDictValue As String
        Dim entry As DictionaryEntry
        ' Walk through all the entries within the Dictionary 
        For Each entry In dictSource
            ' Get the key for the first entry
            sDictKey = entry.Key
            Try
                ' Does the value exists
                If Not entry.Value Is Nothing Then
                    ' Yes, then try to convert it to a string
                    sDictValue = Convert.ToString(entry.Value)
                Else
                    ' No, then use "<null>" as it's value
                    sDictValue = "<null>"
                End If
            Catch pInvalidCastException As InvalidCastException
                ' Not a string, then used the Class name as it's value
                sDictValue = "** " & entry.Value.GetType.Name & " **"
            End Try
            ' If the the dictionary has an entry for the key
            If mdictParam.Contains(sDictKey) Then
                ' Yes, then update it, no matter what type of value it currently has
                mdictParam(sDictKey) = sDictValue
            Else
                ' No, then add a new entry, using the key and string value pair
                mdictParam.Add(sDictKey, sDictValue)
            End If
        Next entry
    End Sub

    ''' <summary>
    ''' Add or Append an entire dictionary at the key locations without losing the original values
    ''' </summary>
    ''' <param name="dictSource">The Dictionary of Parameters to add or append into the Parameter object's dictionary</param>
    ''' <remarks>The 'Value' at each 'Key' is Added, or Appended to the existing value.</remarks>
    Public Sub Add(ByVal dictSource As IDictionary)
        ' Repeated keys are joined with commas. An existing "a" plus a source "b" gives "a,b",
        ' and a Nothing source value gives "a,<null>". A value that already holds a comma
        ' cannot be split back into its parts. An existing entry holding Nothing throws on
        ' ToString.
        Dim sDictKey, sDictValue As String
        Dim entry As DictionaryEntry

        ' Walk through all the entries within the Dictionary 
        For Each entry In dictSource
            ' Get the key for the first entry
            sDictKey = entry.Key
            Try
                ' Does the value exists
                If Not entry.Value Is Nothing Then
                    ' Yes, then try to convert it to a string
                    sDictValue = Convert.ToString(entry.Value)
                Else
                    ' No, then use "<null>" as it's value
                    sDictValue = "<null>"
                End If
            Catch pInvalidCastException As InvalidCastException
                ' Not a string, then used the Class name as it's value
                sDictValue = "** " & entry.Value.GetType.Name & " **"
            End Try
            ' If the the dictionary has an entry for the key
            If mdictParam.Contains(sDictKey) Then
                ' Yes, then add the existing value to our value with a ',' to append it as an array
                sDictValue = mdictParam(sDictKey).ToString & "," & sDictValue
                ' And update it, no matter what type of value it currently has
                mdictParam(sDictKey) = sDictValue
            Else
                ' No, then add a new entry, using the key and string value pair
                mdictParam.Add(sDictKey, sDictValue)
            End If
        Next entry
    End Sub

    ''' <summary>
    ''' Compares two section names
    ''' </summary>
    ''' <remarks></remarks>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        ' Orders by section name only, using the culture-sensitive string comparison. obj must
        ' be a ConfigParameters, otherwise CType throws InvalidCastException, and a Nothing
        ' obj or section name throws NullReferenceException.
        Return msSectionName.CompareTo(CType(obj, ConfigParameters).SectionName)
    End Function

    ''' <summary>
    ''' Gets the hash code of a section name
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function GetHashCode() As Integer
        ' Hashes the section name only, so instances with equal names share a hash.
        ' CombineParameters reassigns that name, which changes the hash of an instance already
        ' held in a hashed collection. A Nothing section name throws here.
        Return msSectionName.GetHashCode()
    End Function

    ''' <summary>
    ''' Is the name of the parameter, with a given key location, a GIS parameter
    ''' </summary>
    ''' <param name="sParameterName">The key name of parameter within our dictionary.</param>
    ''' <returns>True if the leading text starts with "gis" else False.</returns>
    ''' <remarks>The 'Key' is NOT converted to lowercase.</remarks>
    Public Shared Function IsGisParameter(ByVal sParameterName As String) As Boolean
        ' Is the parameter named starting with gis (CAN be mix case)
        Return sParameterName.ToLower.Trim.StartsWith("gis")
    End Function

    ''' <summary>
    ''' Is the name of the parameter, with a given key location, a connectionstring parameter
    ''' </summary>
    ''' <param name="sParameterName">The key name of parameter within our dictionary.</param>
    ''' <returns>True if the leading text starts with "connectstring" or "..connectstring" as the Key name else False.</returns>
    ''' <remarks>The 'Key' is NOT converted to lowercase.</remarks>
    Public Shared Function IsConnectStringParameter(ByVal sParameterName As String) As Boolean
        ' Is the parameter named starting with connectstring (CAN be mix case)
        Return sParameterName.ToLower.Trim.StartsWith("connectstring") Or sParameterName.ToLower.Trim.Equals("appconfigtableconnectstring")
    End Function

    ''' <summary>
    ''' Convert the Dictionary of Parameters to an XML format.
    ''' </summary>
    ''' <param name="bWriteDocument"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function WriteToXML(ByVal bWriteDocument As Boolean) As String
        ' msSectionName becomes the root element name, so it must be a name the writer
        ' accepts. Any writer failure is rethrown as ApplicationException. The writer puts a
        ' UTF-8 byte order mark into the stream. The StreamReader below detects and drops it,
        ' so the returned string starts at the declaration or the root element.
        ' Define where to write
        Dim pStream As New MemoryStream
        ' Define a writer and it's output properties
        Dim writer As New XmlTextWriter(pStream, System.Text.Encoding.UTF8)
        ' Four spaces per level. For section Main with one entry, the output is <Main>, then
        ' an indented <add key="Server" value="db1" />, then </Main>. The XML declaration
        ' comes first only when bWriteDocument is True.
        writer.Formatting = Formatting.Indented
        writer.Indentation = 4
        writer.IndentChar = Convert.ToChar(" ")
        ' Build the XML format
        Try
            ' Should the document definition be included
            If bWriteDocument Then
                ' Yes, then Write the Document start element followed by the attributes necessary for the Config file
                writer.WriteStartDocument()
            End If
            ' Write the Configuration File start element followed by the attributes necessary for the Config file
            writer.WriteStartElement(msSectionName)
            ' Add a value at the end of the XML with Key and Value as attributes
            Dim entry As DictionaryEntry
            ' Walk through all the entries within the Dictionary
            For Each entry In mdictParam
                ' Write the start of the Element
                writer.WriteStartElement("add")
                ' Write the Key attribute for the given entry
                writer.WriteAttributeString("key", CType(entry.Key, String))
                ' Convert.ToString turns a Nothing value into an empty string, so such an
                ' entry is written with value="".
                Try
                    ' Write the value attributes for the given entry as a String (error if can't cast)
                    writer.WriteAttributeString("value", Convert.ToString(entry.Value))
                Catch pInvalidCastException As InvalidCastException
                    ' Not a string, then skip it
                End Try
                ' Write the end of the Empty element
                writer.WriteEndElement()
            Next
            ' Write the end of the Configuration File element
            writer.WriteEndElement()
            ' Should the document definition be included
            If bWriteDocument Then
                ' Yes, then Write the End of the Document
                writer.WriteEndDocument()
            End If
        Catch ex As Exception
            Throw New ApplicationException("Unable to write the Dictionary to XML", ex)
        End Try
        ' Flush our writer to the stream
        writer.Flush()
        ' Reset the stream position
        pStream.Position = 0
        ' Can now get the xml string
        Return New StreamReader(pStream, System.Text.Encoding.UTF8).ReadToEnd
    End Function

    ''' <summary>
    ''' Convert the Dictionary of Parameters to a string format.
    ''' </summary>
    ''' <returns>Returns the string format of the Dictionary of Parameters.</returns>
    ''' <remarks></remarks>
    Public Function WriteToString() As String
        ' Eliminate subsequent reallocation when the string builder grows in size
        Dim sb As New StringBuilder(256)
        ' Holds an empty string for the first entry and vbCrLf after it, so the text has no
        ' leading or trailing line break. Two entries give "A: 1" & vbCrLf & "B: <null>".
        Dim sNewLine As String = ""
        Dim sKey, sValue As String
        ' Entries appear in the dictionary's enumeration order. HybridDictionary keeps
        ' insertion order only while small and switches to a Hashtable as it grows, so the
        ' order of the lines is not fixed.
        Dim entry As DictionaryEntry
        ' Walk through all the entries within the Dictionary
        For Each entry In mdictParam
            ' Get the key for the first entry
            sKey = entry.Key
            Try
                ' Does the value exists
                If Not entry.Value Is Nothing Then
                    ' Yes, then try to convert it to a string
                    sValue = Convert.ToString(entry.Value)
                Else
                    ' No, then use "<null>" as it's value
                    sValue = "<null>"
                End If
            Catch pInvalidCastException As InvalidCastException
                ' Not a string, then used the Class name as it's value
                sValue = "** " & entry.Value.GetType.Name & " **"
            End Try
            ' Append the parameters to the string in the form of:  "Key: Value"
            sb.Append(sNewLine & sKey & ": " & sValue)
            ' For all new lines, do the following check.  This is done to eliminate a preceding CR/LF pair before the
            ' first element, however, it also may allow for faster concatenation (less reallocations).
            sNewLine = vbCrLf
        Next entry
        Return (sb.ToString)
    End Function

End Class

Public MustInherit Class DecryptEncryptParameters
    ''' <summary>
    ''' Set once by the constructor and used by TransformParameter in the subclasses. A Nothing
    ''' algorithm is accepted here and fails only when the first value is transformed.
    ''' </summary>
    Protected mpCrypto As Dorvito.Common.Security.BaseSymmetric

    ''' <summary>
    ''' Set the type of Encryption to process with -- Decrypt, Encrypt
    ''' </summary>
    ''' <param name="pAlgorithm"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pAlgorithm As Dorvito.Common.Security.BaseSymmetric)
        ' Set the encryption algorithm
        mpCrypto = pAlgorithm
    End Sub

    ''' <summary>
    ''' Descypts parameters whose name follow the encyption rules just like ConfigManagement.
    ''' </summary>
    ''' <param name="pParams"></param>
    ''' <returns>Returns the input Params object.</returns>
    ''' <remarks></remarks>
    Public Function TransformParameters(ByVal pParams As ConfigParameters) As ConfigParameters
        Dim sKey As String
        ' dictParams is the live dictionary of pParams, so values are replaced in place and
        ' the same instance is returned. DoEncryptDecrypt reads the Crypto flag keys from that
        ' same dictionary for every entry, so it sees any value already written back earlier
        ' in this walk. The walk follows Hashtable order.
        Dim dictParams As IDictionary = pParams.RawParameters
        Dim entry As DictionaryEntry
        ' Walk through all the entries within the Dictionary
        ' Walk a copy of the parameters so that the changes to the dictionary do not disturb the walk
        For Each entry In New Hashtable(pParams.RawParameters)
            ' Get the key for the first entry
            sKey = entry.Key
            ' Should this value be transformed?
            If DoEncryptDecrypt(pParams, sKey) Then
                ' Yes, then transform the data and store it in the dictionary
                dictParams(entry.Key) = TransformParameter(CStr(entry.Value))
            Else
                ' No, then store the data in the dictionary without transforming
                dictParams(entry.Key) = CStr(entry.Value)
            End If
        Next
        ' Return the ConfigParameter Object with the parameters transformed
        Return pParams
    End Function

    ''' <summary>
    ''' Is the parameter to be encrtyped//decrypted
    ''' </summary>
    ''' <param name="pParams">The params given as the </param>
    ''' <param name="sParameterName">The name of the parameters passed in.</param>
    ''' <remarks></remarks>
    Protected Function DoEncryptDecrypt(ByVal pParams As ConfigParameters, ByVal sParameterName As String) As Boolean
        ' Flag names are matched case-sensitively, and just having one changes the mode. With
        ' no flag key at all, every parameter is transformed. With only
        ' CryptoEncryptedGIS="false" present, no parameter is transformed. With
        ' CryptoEncryptedConnectStrings="true" and keys ConnectStringMain and GisUrl, only
        ' ConnectStringMain is transformed. CryptoEncryptedAll="true" selects every key except
        ' the flag keys themselves.
        Dim sFlags() As String = {"CryptoEncryptedAll", _
                                  "CryptoEncryptedConnectStrings", _
                                  "CryptoEncryptedGIS"}
        Dim ndxFlag As Integer
        Dim bHasFlag As Boolean = False
        ' Is any of the flags defined
        For ndxFlag = 0 To sFlags.Length - 1
            If pParams.HasParameter(sFlags(ndxFlag)) Then
                bHasFlag = True
                Exit For
            End If
        Next
        ' No flag defined, then process every parameter
        If Not bHasFlag Then
            ' Reached only when none of the three flag keys exists, so a section without flags
            ' has every value transformed.
            Return True
        End If
        ' The flag keys themselves are never transformed
        If Array.IndexOf(sFlags, sParameterName) >= 0 Then
            Return False
        End If
        ' Only use parameters that meet any of the flags
        Return pParams.ReadBoolean("CryptoEncryptedAll") _
            Or (pParams.ReadBoolean("CryptoEncryptedConnectStrings") And ConfigParameters.IsConnectStringParameter(sParameterName)) _
            Or (pParams.ReadBoolean("CryptoEncryptedGIS") And ConfigParameters.IsGisParameter(sParameterName))

    End Function

    ''' <summary>
    ''' Decrypt or Encrypt a parameter
    ''' </summary>
    ''' <param name="sValue">The value to be Decrypt or Encrypt.</param>
    ''' <returns>The Decrypted or Encrypted value</returns>
    ''' <remarks></remarks>
    Protected MustOverride Function TransformParameter(ByVal sValue As String) As String

End Class

''' <summary>
''' Decrypt the parameters when read in.
''' </summary>
''' <remarks></remarks>
Public Class DecryptParameters
    Inherits DecryptEncryptParameters

    ''' <summary>
    ''' Set the type of Encryption to process with -- Decrypt, Encrypt
    ''' </summary>
    ''' <param name="pAlgorithm"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pAlgorithm As Dorvito.Common.Security.BaseSymmetric)
        ' The algorithm is held by the base class, and TransformParameter uses it to decrypt
        ' each selected value.
        MyBase.New(pAlgorithm)
    End Sub

    ''' <summary>
    ''' Decyrpt a value
    ''' </summary>
    ''' <param name="sValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function TransformParameter(ByVal sValue As String) As String
        Return mpCrypto.DecryptValue(sValue)
    End Function

End Class

''' <summary>
''' Encrypt the parameters when written out.
''' </summary>
''' <remarks></remarks>
Public Class EncryptParameters
    Inherits DecryptEncryptParameters

    ''' <summary>
    ''' Set the type of Encryption to process with -- Decrypt, Encrypt
    ''' </summary>
    ''' <param name="pAlgorithm"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pAlgorithm As Dorvito.Common.Security.BaseSymmetric)
        ' The algorithm is held by the base class, and TransformParameter uses it to encrypt
        ' each selected value.
        MyBase.New(pAlgorithm)
    End Sub

    ''' <summary>
    ''' Encrypt a value
    ''' </summary>
    ''' <param name="sValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function TransformParameter(ByVal sValue As String) As String
        Return mpCrypto.EncryptValue(sValue)
    End Function
End Class
