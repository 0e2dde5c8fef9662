Imports Esri.Dorvito.Common.Logging
Friend Class TxEditor
    ' Provides a very simple mechanism to implment ctrl-Z undo of Step Property edits

    ' Keep a stack of TxStepInfos.  Each time that the user presses the 'Apply'
    ' button, the step properties are cached on the undo stack.  If the user presses
    ' ctrl-Z, the last cached step property values are restored.

    Private mbStepIsDirty As Boolean = False
    Private mpStackUndo As New TxStack
    ' The states that an undo replaced, newest on top; a new edit empties it.
    Private mpStackRedo As New TxStack
    Private mpRegisteredStepInfo As StepInfo = Nothing

    ' In design mode (when the Step Designer is opened), the task assistant framework
    ' passes the current ApplicationStep to the Step Designer through the using
    ' the SetStepInfo method.  The ApplicationStep references various class members
    ' deeper within a task assistant, and can be cast to a StepInfo. 
    '
    ' If the designer makes a call to setStepInfo more than once during a same step
    ' designer configuration session, then the BeginEdit method is called more than 
    ' once resulting in a memory leak of property change handlers.  This member variable
    ' is used to protect against multiple calls to setStepInfo, resulting in the property
    ' change handle being attached, removed, and reattached once per incoming StepInfo.
 
    Public Event UndoStepEdit(ByVal sender As Object, ByVal e As StepEditEventArgs)
    Public Event BeginStepEdit(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EndStepEdit(ByVal sender As Object, ByVal e As StepEditEventArgs)
    Public Event StepPropertyChanged(ByVal sender As Object, ByVal e As EventArgs)

    ' raise the event to indicate that a new step is being edited
    Protected Sub OnBeginStepEdit(ByVal e As EventArgs)
        RaiseEvent BeginStepEdit(Me, e)
    End Sub

    ' raise the event to indicate that a step edit has been undone
    Protected Sub OnUndoStepEdit(ByVal e As StepEditEventArgs)
        RaiseEvent UndoStepEdit(Me, e)
    End Sub

    ' raise the event to indicate that the edit of a step has ended
    Protected Sub OnEndStepEdit(ByVal e As StepEditEventArgs)
        RaiseEvent EndStepEdit(Me, e)
    End Sub

    ' raise the event to indicate that a property has been changed
    Protected Sub OnStepPropertyChanged(ByVal e As EventArgs)
        RaiseEvent StepPropertyChanged(Me, e)
    End Sub

    ' raise label for undo
    <System.ComponentModel.Description("The 'name' of the last property edited")>
    Public ReadOnly Property LastUndoLabel() As String
        Get
            Dim sName As String = ""
            If (mpStackUndo.IsEmpty = False) Then
                ' The bottom entry is the BeginEdit snapshot, not an edit. With only that entry
                ' left there is nothing to undo, so the label stays empty.
                If (mpStackUndo.Count > 1) Then
                    sName = CType(mpStackUndo.Peek, TxStepInfo).Label
                End If
            End If
            Return sName
        End Get
    End Property

    ' controls 'dirty' bit for step.  this bit is set to 'false' by default.  
    ' when any property on the step is set, then the 'mbStepIsDirty' bit is set to true.
    ' if the user elects to save their changes, or to explicitly save the configuration,
    ' then the bit is set to false.  
    '
    <System.ComponentModel.Description("The status of the current edit step")>
    Public ReadOnly Property StepIsDirty() As Boolean
        Get
            Return mbStepIsDirty
        End Get
    End Property
    Public Sub New()

    End Sub

    ' enable ctrl-Z by making a copy of the current step, storing the copy on 
    ' the undo stack, and recording any occurence of a property change.
    '
    ' ctrl-Z is enabled for each property on the UIBaseStep.
    Public Sub BeginEdit(ByVal sLabel As String, ByVal pStepInfo As StepInfo)
        ' Detach from the previously registered step first, so repeated BeginEdit calls never
        ' leave more than one PropertyChanged handler attached.
        If (Not mpRegisteredStepInfo Is Nothing) Then
            RemoveHandler mpRegisteredStepInfo.PropertyChanged, AddressOf HandlePropertyChanged
        End If
        mpRegisteredStepInfo = Nothing

        If (mpStackUndo.IsEmpty = False) Then
            mpStackUndo.Clear()
        End If
        mpStackRedo.Clear()
        mbStepIsDirty = False
        mpRegisteredStepInfo = pStepInfo
        AddHandler mpRegisteredStepInfo.PropertyChanged, AddressOf HandlePropertyChanged
        ' The bottom entry is a clone of the step as it was when editing began. Later edits to the
        ' live step do not change it, and Cancel and Reset restore from it.
        mpStackUndo.Push(New TxStepInfo(sLabel, pStepInfo.Clone))

        OnBeginStepEdit(EventArgs.Empty)

    End Sub
    ' overloaded method
    Public Sub BeginEdit(ByVal pStepInfo As StepInfo)
        BeginEdit("", pStepInfo)
    End Sub

    ' remove HandlePropertyChanged as a eventhandlerlistener
    ' clear the undo stack, reset the 'mbStepIsDirty' bit to false
    ' and return the StepInfo as it was configured before 'BeginEdit' was called.
    Public Function CancelEdit() As StepInfo
        Dim pCancelledStepInfo As StepInfo = Nothing

        If (Not mpRegisteredStepInfo Is Nothing) Then
            RemoveHandler mpRegisteredStepInfo.PropertyChanged, AddressOf HandlePropertyChanged
        End If
        mpRegisteredStepInfo = Nothing

        If (mpStackUndo.IsEmpty = False) Then
            ' Returns the BeginEdit snapshot instead of copying it onto the live step. Unlike
            ' EndEdit, it raises no event. It returns Nothing if no edit was begun.
            pCancelledStepInfo = mpStackUndo.TxFirst
            mpStackUndo.Clear()
        End If
        mbStepIsDirty = False
        Return pCancelledStepInfo
    End Function

    ' method to enable the ability to undo a change to the Step.
    '
    ' this method will first check to see if the stack is empty
    ' when the stack is emptied, the step designer reverts to 
    ' configuration mode, or some other mode.
    '
    ' if the stack is not empty, then we restore the properties
    ' on the Step based on the last valid edit activity.
    Public Function UndoEdit(ByVal pStepInfo As StepInfo) As StepInfo
        ' Copy the step before restoring it, so the event carries both the prior and the restored
        ' values.
        Dim pStepInfoCopy As New StepInfo(pStepInfo)

        If (mpStackUndo.IsEmpty = False) Then
            ' Never pop the last entry. The BeginEdit snapshot must stay for Cancel and Reset.
            If (mpStackUndo.Count > 1) Then
                mpStackRedo.Push(New TxStepInfo(mpStackUndo.TxPeekLabel, pStepInfoCopy))
                pStepInfo.CopyStepInfo(mpStackUndo.TxPop)
                OnUndoStepEdit(New StepEditEventArgs(pStepInfoCopy, pStepInfo, False))
            End If
        End If

        ' Once only the BeginEdit snapshot remains, the step matches its starting state, so it is
        ' no longer dirty.
        If (mpStackUndo.Count <= 1) Then
            mbStepIsDirty = False
        End If

        Return pStepInfo

    End Function

    ' method to restore the properties that the last undo replaced; the current ones go back on the undo stack.
    Public Function RedoEdit(ByVal pStepInfo As StepInfo) As StepInfo
        If (mpStackRedo.IsEmpty = False) Then
            mpStackUndo.Push(New TxStepInfo(mpStackRedo.TxPeekLabel, New StepInfo(pStepInfo)))
            pStepInfo.CopyStepInfo(mpStackRedo.TxPop)
            mbStepIsDirty = True
        End If
        Return pStepInfo
    End Function

    ' monitor the 'mbStepIsDirty' bit, and prompt the user to save
    ' their changes if the step has been edited but not saved.
    Public Function SaveChanges(ByVal pStepInfo As StepInfo, ByVal bPrompt As Boolean) As Boolean
        ' With no step there is nothing to save or restore, so it returns False.
        If pStepInfo Is Nothing Then Return False

        Dim bSaveChanges As Boolean = False
        If (Not mpStackUndo Is Nothing) Then
            ' A clean step is neither prompted nor ended, and the method returns False.
            If (mbStepIsDirty) Then
                If (bPrompt) Then
                    bSaveChanges = (MsgBox("Do you want to save your changes to the current step?", _
                                         vbQuestion + vbYesNo, _
                                         "Save Changes to Step?") = MsgBoxResult.Yes)
                Else
                    bSaveChanges = True
                End If
                ' Answering No restores the BeginEdit snapshot through EndEdit.
                EndEdit(pStepInfo, bSaveChanges)
            End If
        End If
        Return bSaveChanges

    End Function

    ' method to enable to SaveChanges or the Reset commands
    Public Function EndEdit(ByVal pStepInfo As StepInfo, ByVal bSaveChanges As Boolean) As StepInfo
        If (Not mpStackUndo Is Nothing) Then
            ' This call empties the undo stack, whichever branch runs below.
            Dim pStepInfoBeginEdit As StepInfo = mpStackUndo.TxFirst
            If (bSaveChanges = False) Then
                ' If BeginEdit was never called, the step is left as is and no EndStepEdit event
                ' is raised.
                If (Not pStepInfoBeginEdit Is Nothing) Then
                    Dim pStepInfoCopy As New StepInfo(pStepInfo)
                    pStepInfo.CopyStepInfo(pStepInfoBeginEdit)
                    OnEndStepEdit(New StepEditEventArgs(pStepInfoCopy, pStepInfo, bSaveChanges))
                End If
            Else
                ' When saving there is no prior state to report, so the same object is passed as
                ' both old and new.
                OnEndStepEdit(New StepEditEventArgs(pStepInfo, pStepInfo, bSaveChanges))
            End If
            mpStackUndo.Clear()
            ' The step stays registered, so its saved or restored state becomes the new baseline.
            If (Not mpRegisteredStepInfo Is Nothing) Then
                mpStackUndo.Push(New TxStepInfo("", mpRegisteredStepInfo.Clone))
            End If
        End If
        mpStackRedo.Clear()

        mbStepIsDirty = False
        Return pStepInfo
    End Function

    ' method to enable to SaveChanges or the Reset commands
    Public Function Reset(ByVal pStepInfo As StepInfo) As StepInfo
        Return EndEdit(pStepInfo, False)
    End Function

    Public Overridable Sub CacheEdit(ByVal pTxStepInfo As TxStepInfo)
        ' Every cached edit marks the step dirty. Only UndoEdit back to the baseline, EndEdit,
        ' CancelEdit or BeginEdit clears the flag.
        mbStepIsDirty = True
        mpStackRedo.Clear()
        mpStackUndo.Push(pTxStepInfo)
    End Sub

    Public Overridable Sub CacheEdit(ByVal sLabel As String, ByVal pStepInfo As StepInfo)
        CacheEdit(New TxStepInfo(sLabel, pStepInfo.Clone))
    End Sub
    Public Overridable Sub CacheEdit(ByVal pStepInfo As StepInfo)
        CacheEdit(New TxStepInfo(pStepInfo.Clone))
    End Sub
    Private Sub HandlePropertyChanged(ByVal sender As Object, ByVal e As StepPropertyEventArgs)
        ' Each property change pushes a clone of the step, labelled with the property name.
        CacheEdit("Change " + e.PropertyChanged, e.StepInfo)
    End Sub

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class

''' <summary>
''' A non-generic Stack, so every entry is assumed to be a TxStepInfo and is cast on the way out.
''' </summary>
Friend Class TxStack
    Inherits Stack
    Friend Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return MyBase.Count <= 0
        End Get
    End Property
    Public ReadOnly Property TxPeekLabel() As String
        Get
            Dim sName As String = ""
            If (IsEmpty = False) Then
                ' Stack.Peek throws on an empty stack, hence the IsEmpty check.
                sName = CType(Peek(), TxStepInfo).Label
            End If
            Return sName
        End Get
    End Property
    Public Function TxPop() As StepInfo
        Dim pStepInfo As StepInfo = Nothing
        ' Returns Nothing instead of throwing when the stack is empty.
        If (IsEmpty = False) Then
            pStepInfo = CType(Pop(), TxStepInfo).StepInfo
        End If
        Return pStepInfo
    End Function
    ''' <summary>
    ''' Pops every entry and returns the bottom one, which is the oldest. This leaves the stack
    ''' empty, so the undo history is lost. It returns Nothing if the stack was already empty.
    ''' </summary>
    Public Function TxFirst() As StepInfo
        Dim pFirstStepInfo As Object = Nothing
        Dim pStepInfo As StepInfo = Nothing
        Do Until IsEmpty
            pFirstStepInfo = Pop()
        Loop

        If (Not pFirstStepInfo Is Nothing) Then
            pStepInfo = CType(pFirstStepInfo, TxStepInfo).StepInfo
        Else
            pStepInfo = Nothing
        End If
        Return pStepInfo

    End Function
End Class

Friend Class TxStepInfo
    Private msLabel As String
    Private mpMember As StepInfo
    Friend Sub New(ByVal sLabel As String, ByVal pStepInfo As StepInfo)
        msLabel = sLabel
        mpMember = pStepInfo
    End Sub
    Friend Sub New(ByVal pStepInfo As StepInfo)
        ' The label is built from the step's own LastEditLabel, for example "Change " followed by
        ' that label.
        msLabel = "Change " + pStepInfo.LastEditLabel()
        mpMember = pStepInfo
    End Sub
    Friend ReadOnly Property Label() As String
        Get
            Return msLabel
        End Get
    End Property
    Friend ReadOnly Property StepInfo() As StepInfo
        Get
            Return mpMember
        End Get
    End Property


End Class
