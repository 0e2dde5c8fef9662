using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Describes the fields in a table and how they should be treated.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("2ECE5CD7-8567-44C7-A6A3-C86FAF2B5550")]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPFieldInfoClass : GPFieldInfo, IGPValue, IGPFieldInfo, IGPFieldInfo2, IGPFieldInfo3, IClone, IXMLSerialize, IPersistStream
    {
        /// <summary>
        /// The value type for the implementation. 
        ///
        /// </summary>
        public virtual extern IGPDataType DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Whether or not the value is considered to be empty.
        ///
        /// </summary>
        /// <returns>
        /// true if the object is empty, false otherwise.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();

        /// <summary>
        /// Makes the object empty.
        ///
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();

        /// <summary>
        /// Returns a text-based representation of the object.
        ///
        /// </summary>
        /// <returns>
        /// A textual representation of the object.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();

        /// <summary>
        /// Sets the object from a text based representation, and returns information
        ///                     about the success, or failure, of that interpretation. The exact format of this string
        ///                     textPath depends on the implementation of this interface.
        ///
        /// </summary>
        /// <param name="text">text [in]: name=&quot;text&quot;
        ///             Text representation of the object. (See IGPValue::GetAsText.)
        /// </param>
        /// <returns>An IGPMessage containing information about the success or failure of the interpetation.</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage SetAsText([In] [MarshalAs(UnmanagedType.BStr)] string text);

        /// <summary>
        /// Initializes this IGPFieldInfo to the fields in the input table.
        ///
        /// </summary>
        /// <param name="Table">Table [in]: name=&quot;inputTable&quot;
        ///             Table to use for the field information.
        /// </param>
        /// <param name="Workspace">Workspace [in]: name=&quot;geodatabaseSchema&quot;
        ///             Geodatabase schema of the table. This provides information on the valid
        ///             characters and field length specifications to implement field naming
        ///             rules.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In] [MarshalAs(UnmanagedType.Interface)] IDETable Table, [In] [MarshalAs(UnmanagedType.Interface)] IDEWorkspace Workspace);

        /// <summary>
        /// Merges the information in the input into this field information.
        ///
        /// </summary>
        /// <param name="Table">Table [in]: name=&quot;inputTable&quot;
        ///             Table to use for the field information.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Merge([In] [MarshalAs(UnmanagedType.Interface)] IDETable Table);

        /// <summary>
        /// Removes all fields.
        ///
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveAll();

        /// <summary>
        /// Adds a field to this fieldInfo. Only the IGPFieldInfos container may call this method, with
        /// the exception of IGPFieldInfos::AddField.
        ///
        /// </summary>
        /// <param name="fieldIndex">FieldIndex [in]: name=&quot;newFieldIndex&quot;
        ///             Field index of the new name in the current table.
        /// </param>
        /// <param name="fieldName">FieldName [in]: name=&quot;newFieldName&quot;
        ///             Current name of the new field.
        /// </param>
        /// <param name="newFieldName">NewFieldName [in]: name=&quot;newFieldName&quot;
        ///             New output name that is to be assigned to the new field.
        /// </param>
        /// <param name="Visible">Visible [in]: name=&quot;newVisibleField&quot;
        ///             If the new field is to be visible.
        /// </param>
        /// <param name="split">Split [in]: name=&quot;newSplitField&quot;
        ///             How the field should be treated on a split.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddField([In] int fieldIndex, [In] [MarshalAs(UnmanagedType.BStr)] string fieldName, [In] [MarshalAs(UnmanagedType.BStr)] string newFieldName, [In] bool Visible, [In] esriGPFieldInfoSplitRule split);

        /// <summary>
        /// The number of fields in the fieldInfo.
        ///
        /// </summary>
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// The field name of a field. This property refers to the existing field name of a field.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFieldName([In] int Index);

        /// <summary>
        /// The field index. The index refers to the corresponding field in the table.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index
        /// </param>
        /// <returns>
        /// The field index.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetFieldIndex([In] int Index);

        /// <summary>
        /// Whether the new field name has a naming error. The new field name is the output name of
        ///                     the field that is used by the output table.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             The index that corresponds to the field.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GetNamingError([In] int Index);

        /// <summary>
        /// The new output name of the field.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index</param>
        /// <returns>
        /// The name.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetNewName([In] int Index);

        /// <summary>
        /// How to process the field in a split operation.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index.
        /// </param>
        /// <returns>
        /// How to process the field in a split operation.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern esriGPFieldInfoSplitRule GetSplitRule([In] int Index);

        /// <summary>
        /// Accesses the value determining if the field is to be visible in the output table.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index.
        /// </param>
        /// <returns>
        /// The if the field is to be visible in the output table.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GetVisible([In] int Index);

        /// <summary>
        /// The field name. This property refers to the existing name of a field.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             The index that corresponds to the field.
        /// </param>
        /// <param name="Name">Name [in]: name=&quot;newValue&quot;
        ///             The name to assign to the property.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFieldName([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// The field index.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index.
        /// </param>
        /// <param name="fieldIndex">FieldIndex [in]: name=&quot;fieldIndex&quot;
        ///             Field index for the new field name.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFieldIndex([In] int Index, [In] int fieldIndex);

        /// <summary>
        /// If naming error of the new field name. The new field name is the output field name that is
        ///                     used by the output table.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index.
        /// </param>
        /// <param name="error">Error [in]: name=&quot;newError&quot;
        ///             The error value to set.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetNamingError([In] int Index, [In] bool error);

        /// <summary>
        /// The new output name for the field. The new field name is the output name of the field that is
        ///                     used by the output table.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index
        /// </param>
        /// <param name="Name">Name [in]: name=&quot;newValue&quot;
        ///             The field Name to assign to the output field.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetNewName([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// How to process the field in a split operation. This is used to determine if a field is to be
        ///                     duplicated or if only the first, or last, value should be used on a value split.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             The index that corresponds to the field.
        /// </param>
        /// <param name="split">Split [in]: name=&quot;newValue&quot;
        ///             esriGPFieldInfoSplitRule:<br/>
        ///             esriGPFieldInfoSplitRuleDuplicate, esriGPFieldInfoSplitRuleFirstValue,
        ///             esriGPFieldInfoSplitRuleLastValue.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetSplitRule([In] int Index, [In] esriGPFieldInfoSplitRule split);

        /// <summary>
        /// Access to toggling the field&apos;s visibility in the output table.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             The index that corresponds to the field.
        /// </param>
        /// <param name="Visible">Visible [in]: name=&quot;newValue&quot;
        ///             If the field should be visible.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetVisible([In] int Index, [In] bool Visible);

        /// <summary>
        /// Removes a field.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveField([In] int Index);

        /// <summary>
        /// Finds a field of the field information by its name.
        ///
        /// </summary>
        /// <param name="fieldName">FieldName [in]: name=&quot;fieldName&quot;
        ///             Field name
        /// </param>
        /// <returns>
        /// The fields index.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int FindFieldByName([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);

        /// <summary>
        /// Finds a field of the field information by its new name.
        ///
        /// </summary>
        /// <param name="fieldName">FieldName [in]: name=&quot;fieldName&quot;
        ///             Field name
        /// </param>
        /// <returns>
        /// The fields index.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int FindFieldByNewName([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);

        /// <summary>
        /// Finds a field of the field information by its index.
        ///
        /// </summary>
        /// <param name="fieldIndex">FieldIndex [in]: name=&quot;fieldIndex&quot;
        ///             Index of the field
        /// </param>
        /// <returns>
        /// The fields index.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int FindFieldByIndex([In] int fieldIndex);

        /// <summary>
        /// Indicates how to merge fields when multiple tables have conflicting field
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index
        /// </param>
        /// <returns>
        /// The merge rule.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern esriGPFieldMapMergeRule GetMergeRule([In] int Index);

        /// <summary>
        /// Sets the merge rule for the field from index.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index
        /// </param>
        /// <param name="Merge">Merge [in]: name=&quot;mergeRule&quot;
        ///             The merge rule to set it to
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetMergeRule([In] int Index, [In] esriGPFieldMapMergeRule Merge);

        /// <summary>
        /// The join delimiter. This is used when multiple tables have conflicting field names.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index.
        /// </param>
        /// <returns>
        /// Returns the join delimiter.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetJoinDelimiter([In] int Index);

        /// <summary>
        /// Sets the join delimiter. This is used when multiple tables have conflicting field names.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index</param>
        /// <param name="Delimiter">Delimiter [in]: name=&quot;joinDelimiter&quot;
        ///             The delimiter to set it to.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetJoinDelimiter([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string Delimiter);

        /// <summary>
        /// Gets the text position.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index</param>
        /// <param name="Start">start [out]: name=&quot;start&quot;
        ///             The text start position.</param>
        /// <param name="end">end [out]: name=&quot;end&quot;
        ///             The text end position.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetTextPos([In] int Index, out int Start, out int end);

        /// <summary>
        /// Sets text position
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index</param>
        /// <param name="Start">Start [in]: name=&quot;start&quot;
        ///             Start position</param>
        /// <param name="end">end [in]: name=&quot;end&quot;
        ///             End position</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetTextPos([In] int Index, [In] int Start, [In] int end);

        /// <summary>
        /// The alias name of the field.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index of the field.</param>
        /// <returns>
        /// The Aliasname.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAliasName([In] int Index);

        /// <summary>
        /// Sets the alias name of the field.
        ///
        /// </summary>
        /// <param name="Index">Index [in]: name=&quot;index&quot;
        ///             Index of the field.
        /// </param>
        /// <param name="Alias">Alias [in]: name=&quot;newValue&quot;
        ///             Name to set the Alias to.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAliasName([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string Alias);

        /// <summary>
        /// Clones this object.
        ///
        /// </summary>
        /// <returns>
        /// A copy of this object.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        /// <summary>
        /// Assigns the properties of src to this object.
        ///
        /// </summary>
        /// <param name="src">Src [in]: name=&quot;src&quot;
        ///             Object whose properties are assigned to this one.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

        /// <summary>
        /// Tests if the other object is equal. Check documentation for each library's objects for the definition
        ///                     of equality.
        ///
        /// </summary>
        /// <param name="other">Other [in]: name=&quot;other&quot;
        ///             Object to check for equality.
        /// </param>
        /// <returns>
        /// true if this and the other object are equal, false otherwise.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Tests if the other object is identical. Compares all values between the two objects to
        ///                     determine if they are identical.
        ///
        /// </summary>
        /// <param name="other">Other [in]: name=&quot;other&quot;
        ///             Object to confirm identity with.
        /// </param>
        /// <returns>
        /// true if the object is identical with this object, false otherwise.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Serializes the object to an XML string
        ///
        /// </summary>
        /// <param name="data">Data [in]: name=&quot;data&quot;
        ///             The stream and format for how the object is written.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// Deserializes the XML representation of the object and sets from internal values.
        ///
        /// </summary>
        /// <param name="data">Data [in]: name=&quot;data&quot;
        ///             The stream and format for how the object is read.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// The ClassID of the coclass of the implementation.
        ///
        /// </summary>
        /// <param name="pClassID">PClassID [out]: name=&quot;classID&quot;
        ///             The ClassID value.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        /// <summary>
        /// Tests whether the object has changed since the last save or load.
        ///
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        /// <summary>
        /// Loads an object from the stream.
        ///
        /// </summary>
        /// <param name="pstm">Pstm [in]: name=&quot;stream&quot;
        ///             The stream from which the object is restored.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// Saves an object to a stream.
        ///
        /// </summary>
        /// <param name="pstm">Pstm [in]: name=&quot;stream&quot;
        ///             The stream into which the object is saved.
        /// </param>
        /// <param name="fClearDirty">FClearDirty [in]: name=&quot;clearDirty&quot;
        ///             The flag indicating whether to reset the dirty flag after the save. This can be
        ///             clear (FALSE) or non-zero (TRUE).
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        /// <summary>
        /// Returns the maximum size of a buffer into which an object can be written with the Save
        ///                     method.
        ///
        /// </summary>
        /// <param name="pcbSize">PcbSize [out]: name=&quot;size&quot;
        ///             The returned size.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// GPFieldInfo Domain.
    ///
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("2B22284F-A24C-4FBF-813B-09B0627CDC19")]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPFieldInfoDomainClass : GPFieldInfoDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPFieldInfoDomain
    {
        /// <summary>
        /// Clones this object.
        ///
        /// </summary>
        /// <returns>
        /// A copy of this object.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        /// <summary>
        /// Assigns the properties of src to this object.
        ///
        /// </summary>
        /// <param name="src">Src [in]: name=&quot;src&quot;
        ///             Object whose properties are assigned to this one.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

        /// <summary>
        /// Tests if the other object is equal.
        ///
        /// </summary>
        /// <param name="other">Other [in]: name=&quot;other&quot;
        ///             Object to check for equality.
        /// </param>
        /// <returns>
        /// true if this and the other object are equal, false otherwise.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Tests if the other object is identical.
        ///
        /// </summary>
        /// <param name="other">Other [in]: name=&quot;other&quot;
        ///             Object to confirm identity with.
        /// </param>
        /// <returns>
        /// true if the object is identical with this object, false otherwise.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Serializes the object to an XML string
        ///
        /// </summary>
        /// <param name="data">Data [in]: name=&quot;data&quot;
        ///             The stream and format for how the object is written.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// Deserializes the XML representation of the object and sets from internal values.
        ///
        /// </summary>
        /// <param name="data">Data [in]: name=&quot;data&quot;
        ///             The stream and format for how the object is read.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// The ClassID of the coclass of the implementation.
        ///
        /// </summary>
        /// <param name="pClassID">PClassID [out]: name=&quot;classID&quot;
        ///             The ClassID value.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        /// <summary>
        /// Tests whether the object has changed since the last save or load.
        ///
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        /// <summary>
        /// Loads an object from the stream.
        ///
        /// </summary>
        /// <param name="pstm">Pstm [in]: name=&quot;stream&quot;
        ///             The stream from which the object is restored.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// Saves an object to a stream.
        ///
        /// </summary>
        /// <param name="pstm">Pstm [in]: name=&quot;stream&quot;
        ///             The stream into which the object is saved.
        /// </param>
        /// <param name="fClearDirty">FClearDirty [in]: name=&quot;clearDirty&quot;
        ///             The flag indicating whether to reset the dirty flag after the save.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        /// <summary>
        /// Returns the maximum size of a buffer into which an object can be written with the Save
        ///                     method.
        ///
        /// </summary>
        /// <param name="pcbSize">PcbSize [out]: name=&quot;size&quot;
        ///             The returned size.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

        /// <summary>
        /// Returns an IGPMessage saying if the value is the member of the domain.
        ///
        /// </summary>
        /// <param name="Value">Value [in]: name=&quot;value&quot;
        ///             IGPValue to check against the domain.
        /// </param>
        /// <returns>
        /// IGPMessage in the form of some IGPMessageType.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In] [MarshalAs(UnmanagedType.Interface)] IGPValue Value);
    }

    /// <summary>
    /// GPFieldInfo Property. A field in a FieldInfo.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("1D752F2C-4AED-48AA-BCC2-0E6449ECD806")]
    public class GPFieldInfoPropertyClass : GPFieldInfoProperty, IGPFieldInfoProperty, IGPFieldInfoProperty2, IGPFieldInfoProperty3, IXMLSerialize
    {
        /// <summary>
        /// The field index. The index refers to the corresponding field in the table.
        ///
        /// </summary>
        public virtual extern int Index { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// The field name. This property refers to the existing field name of a field.
        ///
        /// </summary>
        public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// The new output name for the field. The new field name is the output name of the field that is
        ///                     used by the output table.
        ///
        /// </summary>
        public virtual extern string Alias { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// How to process the field in a split operation. This is used to determine if a field is to be
        ///                     duplicated or if only the first, or last, value should be used on a value split.
        ///
        /// </summary>
        public virtual extern esriGPFieldInfoSplitRule SplitRule { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// Access to toggling the field&apos;s visibility in the output table.
        ///
        /// </summary>
        public virtual extern bool Visible { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// If naming error of the new field name. The new field name is the output field name that is
        ///                     used by the output table.
        ///
        /// </summary>
        public virtual extern bool HasError { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// Indicates how to merge fields when multiple tables have conflicting field
        ///
        /// </summary>
        public virtual extern esriGPFieldMapMergeRule MergeRule { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        /// <summary>
        /// The join delimiter. This is used when multiple tables have conflicting field names.
        ///
        /// </summary>
        public virtual extern string JoinDelimiter { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Gets the text position.
        ///
        /// </summary>
        /// <param name="Start">start [out]: name=&quot;start&quot;
        ///             The text start position.</param>
        /// <param name="end">end [out]: name=&quot;end&quot;
        ///             The text end position.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetTextPos(out int Start, out int end);

        /// <summary>
        /// Sets text position
        ///
        /// </summary>
        /// <param name="Start">Start [in]: name=&quot;startValue&quot;
        ///             Start position</param>
        /// <param name="end">end [in]: name=&quot;endValue&quot;
        ///             End position</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetTextPos([In] int Start, [In] int end);

        /// <summary>
        /// The alias name of the field.
        ///
        /// </summary>
        public virtual extern string RealAlias { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Serializes the object to an XML string
        ///
        /// </summary>
        /// <param name="data">Data [in]: name=&quot;data&quot;
        ///             The stream and format for how the object is written.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// Deserializes the XML representation of the object and sets from internal values.
        ///
        /// </summary>
        /// <param name="data">Data [in]: name=&quot;data&quot;
        ///             The stream and format for how the object is read.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    }
}
