' Builds semicolon-separated "caption,id;" lists of the ArcGIS toolbars and extensions found on
' the machine, and applies such lists to show, hide or toggle toolbars or to enable or disable
' extensions. Each Get function runs two passes: one asks ComponentCategoryManager for the class
' IDs in a category and creates each class from its ProgID, and the other lets CategoryFactory
' create the category's objects directly. Each Get function caches its result in a private field,
' which its Clear method resets. ShowToolbars and ActivateExtensions parse the same format, taking
' the text after the comma as the ID. Errors are swallowed per item, so one bad entry does not
' stop the rest.
Imports System.Collections.Specialized
Imports System.Text

Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework

Imports Esri.Dorvito.Common

Public Class Utils

  ''' <summary>
  ''' Shared instance whose cache fields persist between calls; any other instance keeps its own
  ''' separate caches.
  ''' </summary>
  Public Shared Instance As Utils = New Utils()

#Region "Toolbars"
  ''' <summary>
  ''' Cached toolbar list; an empty string means "not built yet", so a build that finds nothing is
  ''' redone on the next call.
  ''' </summary>
  Private msToolbarConfig As String = ""
  Public Sub ClearToolbarConfig()
    msToolbarConfig = ""
  End Sub


  ''' <summary>
  ''' Returns the cached list if there is one. Otherwise it appends entries from both passes, e.g.
  ''' "Caption A,{id};Caption B,{id};", stores the result and returns it. The two passes are not
  ''' checked against each other.
  ''' </summary>
  Public Function GetToolbarConfiguration() As String
    If (msToolbarConfig.Length > 0) Then
      GetToolbarConfiguration = msToolbarConfig
      Return msToolbarConfig
    End If

    Dim result As StringBuilder = New StringBuilder("")
    ' ProgIdFromCLSID results equal to this resource text are treated as unregistered classes and
    ' skipped.
    Dim sClassNotRegistered As String = My.Resources.sClassNotRegistered

    Dim clsid As String = "", clsName As String = ""
    Dim sName As String, sCaption As String
    Dim cmpCatMgr As IComponentCategoryInfo
    Dim catID As UID
    Dim pEnumClsid As IEnumUID
    Dim oToolbar As Object
    Dim oToolbarDef As IToolBarDef

    ' CLSIDs left out of the first pass, matched by exact, case-sensitive string comparison with
    ' the clsid text from the enumeration.
    Dim exceptionGuid As New StringCollection()
    exceptionGuid.Add("{1E739F59-E45F-11D1-9496-080009EEBECB}") ' ESRI Guid found in the toolbar category, however invalid !
    exceptionGuid.Add("{2D663341-07A0-11D2-94A8-080009EEBECB}") ' ESRI Guid found in the toolbar category, however invalid !
    exceptionGuid.Add("{4383EF2D-9A23-49FC-ACB9-12BB661F3B67}") ' Esri.Dorvito.Apps.BasicPrintLayout
    exceptionGuid.Add("{448BD3DC-71A9-44C4-B1B1-4F5D8576DC9A}") ' Geostatistical Analyst guid, causes GUI activation error

    Try
      cmpCatMgr = New ComponentCategoryManager()
      catID = New UID()
      catID.Value = "{B56A7C4A-83D4-11D2-A2E9-080009B6F22B}"

      pEnumClsid = cmpCatMgr.GetComponentsInCategory(catID)
      pEnumClsid.Reset()

      ' Next returns Nothing once the category is exhausted, which ends the loop.
      catID = pEnumClsid.Next
      Do Until (catID Is Nothing)
        clsid = catID.Value.ToString
        clsName = ComInterop.ProgIdFromCLSID(New Guid(clsid))
        If (clsName.CompareTo(sClassNotRegistered) <> 0) Then
          Try
            ' If creation fails, oToolbar is Nothing, so the TypeOf test below is False and the
            ' class is skipped.
            oToolbar = CreateObject(clsName)
          Catch ex As Exception
            oToolbar = Nothing
          End Try
          If (TypeOf oToolbar Is IToolBarDef) Then
            oToolbarDef = CType(oToolbar, IToolBarDef)
            sName = oToolbarDef.Name
            sCaption = oToolbarDef.Caption
            If ((sName IsNot Nothing) AndAlso (sCaption IsNot Nothing)) Then
              ' Toolbars with an empty caption are not listed.
              If ((sCaption.Length > 0) AndAlso Not (exceptionGuid.Contains(clsid))) Then
                result.Append(sCaption & "," & clsid & ";")
              End If
            End If
          End If
          oToolbar = Nothing
        End If

        catID = pEnumClsid.Next
      Loop
      catID = Nothing
      pEnumClsid = Nothing

    Catch ex As Exception
    Finally
      oToolbar = Nothing
      exceptionGuid = Nothing
    End Try

    ' Checked on both paths below, against the ID that would be listed.
    Dim exceptionId As New StringCollection()
    exceptionId.Add("{0101CB95-495A-4ECD-B6F1-C32BFFF17DF9}") ' WMS Toolbar
    exceptionId.Add("{4383EF2D-9A23-49FC-ACB9-12BB661F3B67}") ' Esri.Dorvito.Apps.BasicPrintLayout
    exceptionId.Add("{4733FE06-1DBE-4516-AAAA-5CEF479C52D8}") ' CADTools
    exceptionId.Add("{605F0528-1B64-4862-93B1-484A2C534EA3}") ' Mapindex
    exceptionId.Add("{98B0451D-2D7F-4893-9832-88C9D87C7026}") ' PythonAddin
    exceptionId.Add("{C7F3D11D-4724-4226-BF94-71DA47EB11AA}") ' ArcGlobe Toolbar

    Dim pToolbarDef As IToolBarDef

    Try
      Dim uToolbars As UID = New UID
      uToolbars.Value = "{B56A7C4A-83D4-11D2-A2E9-080009B6F22B}" 'SOCategoryID_Toolbars
      Dim ToolbarFac As CategoryFactory = New CategoryFactory
      ToolbarFac.CategoryID = uToolbars
      ' CreateNext instantiates the next class in the category and returns Nothing at the end.
      oToolbar = ToolbarFac.CreateNext
      Do Until oToolbar Is Nothing
        If (oToolbar IsNot Nothing) Then
          If TypeOf oToolbar Is ESRI.ArcGIS.esriSystem.IToolBarDef Then
            pToolbarDef = CType(oToolbar, ESRI.ArcGIS.esriSystem.IToolBarDef)
            If (pToolbarDef IsNot Nothing) Then

              Dim pUid As UID = Nothing
              Dim isCapOK As Boolean = False

              ' Get the uid of the toolbar
              Try
                pUid = New UID
                ' The toolbar's Name is used as its ID. If anything in this block throws before
                ' isCapOK is set, the add-in fallback below is tried instead.
                pUid.Value = pToolbarDef.Name
                sCaption = pToolbarDef.Caption
                If (Not exceptionId.Contains(pUid.Value.ToString)) Then
                  result.Append(sCaption & "," & pUid.Value.ToString & ";")
                End If
                ' Set only after the entry was appended or deliberately excluded, so the fallback
                ' runs only when the Name-based attempt threw.
                isCapOK = True
              Catch ex As Exception
              Finally
                pUid = Nothing
              End Try

              If (Not isCapOK) Then
                ' Get the uid of the addin custom object if available
                Try
                  pUid = New UID()
                  ' Fallback ID: the toolbar name prefixed with "PythonAddin_addin.".
                  pUid.Value = "PythonAddin_addin." & pToolbarDef.Name
                  sCaption = pToolbarDef.Caption
                  If (Not exceptionId.Contains(pUid.Value.ToString)) Then
                    result.Append(sCaption & "," & pUid.Value.ToString & ";")
                  End If
                Catch ex As Exception
                Finally
                  pUid = Nothing
                End Try
              End If

            End If
            pToolbarDef = Nothing
          End If
        End If
        oToolbar = ToolbarFac.CreateNext
      Loop
      ToolbarFac = Nothing
      uToolbars = Nothing
    Catch ex As Exception
    Finally
      oToolbar = Nothing
      exceptionId = Nothing
    End Try

    ' The result is cached even when empty, but an empty cache is rebuilt on the next call.
    msToolbarConfig = result.ToString
    Return msToolbarConfig
  End Function


  Public Enum ToolbarMode As Integer
    modeShow = 0
    modeHide = 1
    modeToggle = 2
  End Enum


  ''' <summary>
  ''' sParams holds "caption,id;" pairs or bare IDs separated by ';'. For "Editor,{id};", Split
  ''' gives "Editor,{id}" and a trailing empty item. Each item is handled inside its own Try, so any
  ''' exception it raises is swallowed.
  ''' </summary>
  Public Sub ShowToolbars(ByVal sParams As String, _
                          ByVal ipDoc As ESRI.ArcGIS.Framework.IDocument, _
                          ByVal mode As ToolbarMode)

    Try
      ' A Nothing document or a failing call here lands in the outer Catch, and no toolbar is
      ' changed.
      Dim ipCommandBars As ICommandBars = ipDoc.CommandBars()
      ' One UID is reused for every item; only its Value changes.
      Dim uidTb As New UID
      Dim tbCaption As String = "", tbId As String = ""

      Dim sToolbars() As String = sParams.Split(";")
      Dim sToolb As String

      For Each sToolb In sToolbars
        Try
          If (sToolb.Contains(",")) Then
            ' comma separated values: caption,GUID;
            Dim sParts() As String = sToolb.Split(",")
            ' Only the first two comma parts are read; the ID is the second one.
            tbId = sParts(1)
            tbCaption = sParts(0)
          Else
            tbId = sToolb
          End If

          uidTb.Value = tbId
          Dim commandBar As ICommandBar = CType(ipCommandBars.Find(uidTb, False, False), ICommandBar)
          If (commandBar IsNot Nothing) Then
            Select Case mode
              Case ToolbarMode.modeShow
                ' Already-visible bars are skipped, so show and hide only act when the state
                ' changes.
                If (commandBar.IsVisible) Then Continue For
                commandBar.Dock(esriDockFlags.esriDockShow, Nothing)

              Case ToolbarMode.modeHide
                If (Not commandBar.IsVisible) Then Continue For
                commandBar.Dock(esriDockFlags.esriDockHide, Nothing)

              Case ToolbarMode.modeToggle

                ' Toggle docks regardless of the current visibility.
                commandBar.Dock(esriDockFlags.esriDockToggle, Nothing)

              ' An unknown mode leaves the bar unchanged.
              Case Else
                Continue For
            End Select
          End If
        Catch ex As Exception
        End Try
      Next
      uidTb = Nothing

    Catch ex As Exception
    End Try
  End Sub

#End Region

#Region "Extensions"

  ''' <summary>
  ''' Cached extension list, with the same rules as the toolbar cache.
  ''' </summary>
  Private msExtensionConfig As String = ""

  Public Sub ClearExtensionConfig()
    msExtensionConfig = ""
  End Sub


  ''' <summary>
  ''' Builds the list in the same two passes as the toolbar version, over two categories. The second
  ''' pass deduplicates only against its own IDs. First-pass CLSIDs and the fixed Geostatistical
  ''' Analyst entry can therefore reappear.
  ''' </summary>
  Public Function GetExtensionConfiguration() As String
    If (msExtensionConfig.Length > 0) Then
      GetExtensionConfiguration = msExtensionConfig
      Return msExtensionConfig
    End If

    Dim result As StringBuilder = New StringBuilder("")
    ' Both passes walk these two categories in order.
    Dim extCat() As String = {"{B56A7C45-83D4-11D2-A2E9-080009B6F22B}", "{B8C1C6CD-BE34-4EED-BAE9-8584F7A61B07}"}
    Dim noShow As New StringCollection()
    ' Excluded from the first pass only; the second pass does not consult this list.
    noShow.Add("{4F938D8B-A6D7-4777-8B45-EA43D38735C4}") ' Geodatabase Update for ArcGIS Desktop - ArcMap

    Dim sClassNotRegistered As String = My.Resources.sClassNotRegistered
    Dim clsid As String = "", clsName As String = ""
    Dim cmpCatMgr As IComponentCategoryInfo
    Dim catID As UID
    Dim pEnumClsid As IEnumUID
    Dim oExt As Object

    Try
      cmpCatMgr = New ComponentCategoryManager()

      ' Categories are enumerated independently, so a CLSID registered in both is appended twice
      ' in the first pass.
      For extC As Integer = 0 To extCat.Length - 1
        catID = New UID()
        catID.Value = extCat(extC)

        pEnumClsid = cmpCatMgr.GetComponentsInCategory(catID)
        pEnumClsid.Reset()

        catID = pEnumClsid.Next
        Do Until (catID Is Nothing)
          Dim pExt As IExtension
          Dim pECg As IExtensionConfig
          clsid = catID.Value.ToString
          clsName = ComInterop.ProgIdFromCLSID(New Guid(clsid))
          If (clsName.CompareTo(sClassNotRegistered) <> 0) Then
            Try
              oExt = CreateObject(clsName)
            Catch ex As Exception
              oExt = Nothing
            End Try
            ' Only objects implementing both IExtension and IExtensionConfig are listed;
            ' ProductName supplies the caption.
            If (TypeOf oExt Is IExtension) Then
              pExt = CType(oExt, IExtension)
              If (TypeOf pExt Is IExtensionConfig) Then
                pECg = CType(pExt, IExtensionConfig)
                If (Not noShow.Contains(clsid)) Then
                  result.Append(pECg.ProductName & "," & clsid & ";")
                End If
              End If
            End If
            oExt = Nothing
            pExt = Nothing
            pECg = Nothing
          End If

          catID = pEnumClsid.Next
        Loop
        catID = Nothing
        pEnumClsid = Nothing
      Next


    Catch ex As Exception
    Finally
      cmpCatMgr = Nothing
      oExt = Nothing
      noShow = Nothing
    End Try

    ' Add GA.
    result.Append("Geostatistical Analyst,{DE0502C4-8D34-11D3-A63A-0008C7BF3347};")

    Dim oExtension As ESRI.ArcGIS.esriSystem.IExtension
    Dim pExtCfg As ESRI.ArcGIS.esriSystem.IExtensionConfig
    ' Holds the IDs already written by the second pass, as both key and value; Contains checks the
    ' keys.
    Dim noDup As Hashtable

    Try
      noDup = New Hashtable()
      ' One UID is reused and reassigned as CategoryID for each category's new factory.
      Dim uidx As UID = New UID()

      For extC As Integer = 0 To extCat.Length - 1
        uidx.Value = extCat(extC)
        Dim CatFac As CategoryFactory = New CategoryFactory
        CatFac.CategoryID = uidx
        oExt = CatFac.CreateNext
        Do Until (oExt Is Nothing)
          If (TypeOf oExt Is IExtension) Then
            oExtension = CType(oExt, IExtension)
            If (TypeOf oExtension Is IExtensionConfig) Then
              pExtCfg = CType(oExtension, IExtensionConfig)

              Dim isCapOK As Boolean = False
              Dim pUid As UID = Nothing

              ' Get the uid of the extension
              Try
                pUid = New UID
                ' Extension Name is used as the ID. A throw in this block sends control to the
                ' add-in fallback, as in the toolbar pass.
                pUid.Value = oExtension.Name
                If (Not noDup.Contains(pUid.Value.ToString)) Then
                  result.Append(pExtCfg.ProductName & "," & pUid.Value.ToString & ";")
                  noDup.Add(pUid.Value.ToString, pUid.Value.ToString)
                End If
                isCapOK = True
              Catch ex As Exception
              Finally
                pUid = Nothing
              End Try

              If (Not isCapOK) Then
                ' Get the uid of the addin custom object if available
                Try
                  pUid = New UID()
                  ' Fallback ID: the extension name prefixed with "PythonAddin_addin.",
                  ' deduplicated through the same table.
                  pUid.Value = "PythonAddin_addin." & oExtension.Name
                  If (Not noDup.Contains(pUid.Value.ToString)) Then
                    result.Append(pExtCfg.ProductName & "," & pUid.Value.ToString & ";")
                    noDup.Add(pUid.Value.ToString, pUid.Value.ToString)
                  End If

                Catch ex As Exception
                Finally
                  pUid = Nothing
                End Try
              End If
            End If
            oExtension = Nothing
            pExtCfg = Nothing
          End If
          oExt = CatFac.CreateNext
        Loop
        CatFac = Nothing
      Next
      uidx = Nothing
    Catch ex As Exception
    Finally
      oExt = Nothing
      noDup = Nothing
    End Try

    ' The cached value always ends with at least the Geostatistical Analyst entry.
    msExtensionConfig = result.ToString
    Return msExtensionConfig
  End Function


  Public Enum ExtensionMode As Integer
    modeActivate = 0
    modeDeactivate = 1
  End Enum

  ''' <summary>
  ''' Activate or deactivates the Esri extensions -Spatial Analyst, Geostatistical Analyst...-
  ''' </summary>
  ''' <param name="sParams">list of caption,Guid; pairs</param>
  ''' <param name="ipApp">The IApplication</param>
  ''' <param name="mode">modeActivate, modeDeactivate</param>
  Public Sub ActivateExtensions(ByVal sParams As String, _
                           ByVal ipApp As ESRI.ArcGIS.Framework.IApplication, _
                           ByVal mode As ExtensionMode)

    Try
      ' If the application does not implement IExtensionManager, the cast throws into the outer
      ' Catch and nothing is changed.
      Dim extMgr As ESRI.ArcGIS.esriSystem.IExtensionManager = CType(ipApp, ESRI.ArcGIS.esriSystem.IExtensionManager)

      Dim oExtension As ESRI.ArcGIS.esriSystem.IExtension
      Dim pExtCfg As ESRI.ArcGIS.esriSystem.IExtensionConfig
      Dim uidx As UID = New UID()
      Dim extCaption As String = "", extId As String = ""

      ' Parsed like ShowToolbars: "caption,id;" pairs or bare IDs, with the ID after the first
      ' comma.
      Dim sExtensions() As String = sParams.Split(";")
      Dim sExtension As String
      For Each sExtension In sExtensions
        Try
          If (sExtension.Contains(",")) Then
            ' comma separated values: caption,Guid;
            Dim sParts() As String = sExtension.Split(",")
            extId = sParts(1)
            extCaption = sParts(0)
          Else
            extId = sExtension
          End If

          uidx.Value = extId
          ' Extensions the manager cannot find are skipped.
          oExtension = extMgr.FindExtension(uidx)
          If (oExtension Is Nothing) Then Continue For

          ' A failed cast throws into the per-item Catch, skipping this extension.
          pExtCfg = CType(oExtension, ESRI.ArcGIS.esriSystem.IExtensionConfig)
          If (pExtCfg Is Nothing) Then Continue For

          Select Case mode
            Case ExtensionMode.modeActivate
              ' Extensions in the esriESUnavailable state are left untouched in both modes; all
              ' others are set to enabled or disabled without checking their current state.
              If (pExtCfg.State = esriExtensionState.esriESUnavailable) Then
                Continue For
              End If
              pExtCfg.State = esriExtensionState.esriESEnabled

            Case ExtensionMode.modeDeactivate
              If (pExtCfg.State <> esriExtensionState.esriESUnavailable) Then
                pExtCfg.State = esriExtensionState.esriESDisabled
              End If

            ' An unknown mode leaves the extension unchanged.
            Case Else
              Continue For
          End Select
        Catch
        End Try
      Next
      uidx = Nothing

    Catch ex As Exception
    End Try
  End Sub

#End Region

End Class
