' AppearanceManager keeps a fixed number of appearance slots, each a lazily created
' AppearanceHolder, and pairs slot i with appearancePropIds(i) for change notifications. When a
' holder is created on demand its change event is hooked, so OnSubObjectPropChanged can find the
' slot whose appearance changed and re-raise the change under that slot's property id. After the
' deserialization constructor runs, OnDeserializationComplete must be called to attach the layout
' and move the read holders into the slot array. The smaller classes are an editor owner that
' returns a fixed value, a provider that resolves a row's cell for a column, and plain data
' holders for group cloning and position.
#Region "Imports directives..."
Imports System.Runtime.Serialization
Imports Infragistics.Shared
Imports Infragistics.Shared.Serialization
#End Region

#Region "AppearanceManager"
<Serializable()> _
Public Class AppearanceManager
    Inherits SubObjectBase
    Implements ISerializable

    ''' <summary>
    ''' Source of the Appearances collection bound to each holder; while it is Nothing, holders get
    ''' a Nothing collection.
    ''' </summary>
    Private layout As UltraGridLayout = Nothing

#Region "Fields and Properties"
    ''' <summary>
    ''' Stays Nothing until a slot is first written or read through AppearanceHolders, so managers
    ''' that are never touched allocate nothing.
    ''' </summary>
    Private appearanceHolderArray() As AppearanceHolder = Nothing
    Private appearancePropIds() As PropertyIds = Nothing
    ''' <summary>
    ''' Slot count; -1 until Initialize or deserialization assigns it, and every loop over slots
    ''' runs to this bound.
    ''' </summary>
    Private maxAppearanceCount As Integer = -1

    Friend Sub New(ByVal layout As UltraGridLayout, ByVal maxAppearanceCount As Integer, ByVal appearancePropIds() As PropertyIds)
        Me.Initialize(layout, maxAppearanceCount, appearancePropIds)
    End Sub

#Region "ISerializable Implementation"

    ''' <summary>
    ''' The Reset call here does nothing, because maxAppearanceCount is still -1 and the reset loop
    ''' runs zero times.
    ''' </summary>
    Friend Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Me.Reset()

        Dim list As New ArrayList
        Me.deserializedAppearances = list

        For Each infoEntry As SerializationEntry In info
            If GetType(AppearanceHolder) Is infoEntry.ObjectType Then
                ' Entry names are slot indexes written by GetObjectData; empty slots were skipped,
                ' so the list is padded with Nothing, e.g. index 3 arriving first gives [Nothing,
                ' Nothing, Nothing, holder].
                Dim index As Integer = Int32.Parse(infoEntry.Name)
                Dim appearance As AppearanceHolder = CType(Utils.DeserializeProperty(infoEntry, GetType(AppearanceHolder), Nothing), AppearanceHolder)

                While index > list.Count - 1
                    list.Add(Nothing)
                End While

                list(index) = appearance
            Else
                Select Case infoEntry.Name
                    Case "Tag"
                        Me.DeserializeTag(infoEntry)
                        Exit Select
                    Case "maxAppearanceCount"
                        ' This value is later replaced by the count passed to
                        ' OnDeserializationComplete, because Initialize assigns the field.
                        Me.maxAppearanceCount = CType(Utils.DeserializeProperty(infoEntry, GetType(Integer), Me.maxAppearanceCount), Integer)
                        Exit Select
                End Select
            End If
        Next

    End Sub

#End Region

#Region "OnDeserializationComplete"

    ''' <summary>
    ''' Builds a fresh array of maxAppearanceCount slots and copies the read list into it by
    ''' position; entries beyond the count are dropped, e.g. count 2 with a list of 4 keeps only
    ''' slots 0 and 1.
    ''' </summary>
    Friend Sub OnDeserializationComplete(ByVal layout As UltraGridLayout, ByVal maxAppearanceCount As Integer, ByVal appearancePropIds() As PropertyIds)

        Me.Initialize(layout, maxAppearanceCount, appearancePropIds)

        If Me.deserializedAppearances IsNot Nothing AndAlso Me.deserializedAppearances.Count > 0 Then
            Me.appearanceHolderArray = New AppearanceHolder(Me.maxAppearanceCount - 1) {}

            For i As Integer = 0 To Math.Min(Me.appearanceHolderArray.Length, Me.deserializedAppearances.Count) - 1
                Me.appearanceHolderArray(i) = CType(Me.deserializedAppearances(i), AppearanceHolder)
            Next
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The id array is checked before any field is assigned.
    ''' </summary>
    Private Sub Initialize(ByVal layout As UltraGridLayout, ByVal maxAppearanceCount As Integer, ByVal appearancePropIds() As PropertyIds)
        GridUtils.ValidateNull("appearancePropIds", appearancePropIds)

        Me.layout = layout
        Me.maxAppearanceCount = maxAppearanceCount
        Me.appearancePropIds = appearancePropIds

        ' Resizes an existing array and keeps the shared prefix, e.g. going from 5 slots to 3
        ' keeps slots 0 to 2 and drops the rest.
        If Nothing IsNot Me.appearanceHolderArray AndAlso Me.maxAppearanceCount <> Me.appearanceHolderArray.Length Then
            Dim source() As AppearanceHolder = Me.appearanceHolderArray
            Me.appearanceHolderArray = New AppearanceHolder(Me.maxAppearanceCount - 1) {}

            For i As Integer = 0 To Math.Min(source.Length, Me.appearanceHolderArray.Length) - 1
                Me.appearanceHolderArray(i) = source(i)
            Next
        End If
    End Sub

    Private ReadOnly Property Appearances() As AppearancesCollection
        Get
            If Nothing Is Me.layout Then Return Nothing
            Return Me.layout.Appearances
        End Get
    End Property

    Private deserializedAppearances As ArrayList = Nothing

    ''' <summary>
    ''' Allocates the slot array on first use; unlike the field, reading this property creates
    ''' storage.
    ''' </summary>
    Private ReadOnly Property AppearanceHolders() As AppearanceHolder()
        Get
            If Nothing Is Me.appearanceHolderArray Then
                Me.appearanceHolderArray = New AppearanceHolder(Me.maxAppearanceCount - 1) {}
            End If

            Return Me.appearanceHolderArray
        End Get
    End Property
#End Region ' Fields and Properties 

#Region "Methods"

#Region "Appearance Methods and Properties"

    ''' <summary>
    ''' Creates and hooks the holder on first access, then rebinds its Collection to the layout's
    ''' current Appearances on every call before returning the appearance.
    ''' </summary>
    Friend Function GetAppearance(ByVal index As Integer) As AppearanceBase
        If Nothing Is Me.AppearanceHolders(index) Then
            Me.AppearanceHolders(index) = New AppearanceHolder

            AddHandler Me.appearanceHolderArray(index).SubObjectPropChanged, MyBase.SubObjectPropChangeHandler
        End If

        Me.AppearanceHolders(index).Collection = Me.Appearances
        Return Me.AppearanceHolders(index).Appearance
    End Function

    ''' <summary>
    ''' Raises a change with the slot's property id only when a different instance is assigned, so
    ''' assigning the same object twice notifies once.
    ''' </summary>
    Friend Sub SetAppearance(ByVal index As Integer, ByVal appearance As AppearanceBase)
        If Nothing Is Me.AppearanceHolders(index) Then
            Me.AppearanceHolders(index) = New AppearanceHolder

            AddHandler Me.appearanceHolderArray(index).SubObjectPropChanged, MyBase.SubObjectPropChangeHandler
        End If

        If Not (appearance Is Me.AppearanceHolders(index).Appearance) Then
            Me.AppearanceHolders(index).Collection = Me.Appearances
            Me.AppearanceHolders(index).Appearance = appearance

            Me.NotifyPropChange(Me.appearancePropIds(index), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' HasAppearance is tested first so that the GetAppearance call cannot allocate a holder for an
    ''' empty slot.
    ''' </summary>
    Friend Function ShouldSerializeAppearance(ByVal index As Integer) As Boolean
        Return Me.HasAppearance(index) AndAlso Me.GetAppearance(index).ShouldSerialize()
    End Function

    ''' <summary>
    ''' HasAppearance already proves the holder exists; the notification carries no nested change
    ''' info.
    ''' </summary>
    Friend Sub ResetAppearance(ByVal index As Integer)
        If Me.HasAppearance(index) AndAlso Nothing IsNot Me.appearanceHolderArray(index) Then
            Me.appearanceHolderArray(index).Reset()
            Me.NotifyPropChange(Me.appearancePropIds(index))
        End If
    End Sub

    ''' <summary>
    ''' Reads the field directly, so it never allocates the array or a holder.
    ''' </summary>
    Friend Function HasAppearance(ByVal index As Integer) As Boolean
        Return Nothing IsNot Me.appearanceHolderArray AndAlso
            Nothing IsNot Me.appearanceHolderArray(index) AndAlso
            Me.appearanceHolderArray(index).HasAppearance
    End Function

    ''' <summary>
    ''' Gives back Nothing for an empty slot instead of creating one, so read-only callers such as
    ''' ResolveAppearance leave storage untouched.
    ''' </summary>
    Friend Function GetAppearanceIfAllocated(ByVal index As Integer) As AppearanceBase
        If Nothing IsNot Me.appearanceHolderArray Then
            Dim ah As AppearanceHolder = Me.appearanceHolderArray(index)

            If Nothing IsNot ah AndAlso ah.HasAppearance Then
                Return ah.Appearance
            End If

        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Stops at the first slot that needs serializing.
    ''' </summary>
    Friend Function ShouldSerializeAppearances() As Boolean
        For i As Integer = 0 To Me.maxAppearanceCount - 1
            If Me.ShouldSerializeAppearance(i) Then Return True
        Next

        Return False
    End Function

    Friend Sub ResetAppearances()
        For i As Integer = 0 To Me.maxAppearanceCount - 1
            Me.ResetAppearance(i)
        Next
    End Sub

#End Region ' Appearance Methods and Properties

#Region "SetFrom, InitializeFrom, CopyFrom"

    ''' <summary>
    ''' Walks only the slots both managers have, e.g. a source with 4 and this with 6 leaves slots 4
    ''' and 5 as they are; GetAppearance ensures a hooked holder exists before copying into it, and
    ''' slots empty in the source are reset here.
    ''' </summary>
    Friend Sub InitializeFrom(ByVal source As AppearanceManager)
        For i As Integer = 0 To Math.Min(source.maxAppearanceCount, Me.maxAppearanceCount) - 1
            If source.appearanceHolderArray IsNot Nothing AndAlso source.appearanceHolderArray(i) IsNot Nothing Then
                Me.GetAppearance(i)
                Me.AppearanceHolders(i).InitializeFrom(source.appearanceHolderArray(i))
            Else
                If Me.appearanceHolderArray IsNot Nothing AndAlso Me.appearanceHolderArray(i) IsNot Nothing Then
                    Me.appearanceHolderArray(i).Reset()
                End If
            End If
        Next
    End Sub

#End Region ' SetFrom, InitializeFrom, CopyFrom 

#Region "  ISerializable Implementation..."

    ''' <summary>
    ''' Writes the tag, the slot count, and each holder that needs serializing under its slot index
    ''' as the name, which the deserialization constructor parses back with Int32.Parse.
    ''' </summary>
    Private Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
        Me.SerializeTag(info, "Tag")
        Utils.SerializeProperty(info, "maxAppearanceCount", Me.maxAppearanceCount)

        If Me.appearanceHolderArray IsNot Nothing Then
            For i As Integer = 0 To Me.appearanceHolderArray.Length - 1
                If Me.appearanceHolderArray(i) IsNot Nothing AndAlso Me.appearanceHolderArray(i).ShouldSerialize() Then
                    Utils.SerializeProperty(info, i.ToString(), Me.appearanceHolderArray(i))
                End If
            Next
        End If
    End Sub

#End Region

#Region "Public methods..."

    ''' <summary>
    ''' Resets every slot in turn, and each reset slot raises its own notification.
    ''' </summary>
    Public Sub Reset()
        Me.ResetAppearances()

    End Sub

    Protected Friend Function ShouldSerialize() As Boolean
        Return Me.ShouldSerializeAppearances()
    End Function

#End Region ' Public methods

#Region "ResolveAppearance"

    ''' <summary>
    ''' appData and flags are passed by reference and are left unchanged when the slot has no
    ''' allocated appearance.
    ''' </summary>
    Friend Sub ResolveAppearance(ByVal index As Integer, ByRef appData As AppearanceData, ByRef flags As AppearancePropFlags)
        Dim appearance As AppearanceBase = Me.GetAppearanceIfAllocated(index)

        If Nothing IsNot appearance Then
            appearance.MergeData(appData, flags)
        End If
    End Sub 'ResolveAppearance

#End Region ' ResolveAppearance

#Region "Dispose"

    ''' <summary>
    ''' The handler is removed before each holder is reset, so any change raised by that reset is
    ''' not forwarded through this manager.
    ''' </summary>
    Protected Overrides Sub OnDispose()

        If Nothing IsNot Me.appearanceHolderArray Then
            For i As Integer = 0 To Me.appearanceHolderArray.Length - 1
                If Nothing IsNot Me.appearanceHolderArray(i) Then
                    RemoveHandler Me.appearanceHolderArray(i).SubObjectPropChanged, MyBase.SubObjectPropChangeHandler
                    Me.appearanceHolderArray(i).Reset()
                    Me.appearanceHolderArray(i) = Nothing
                End If
            Next
        End If

        MyBase.OnDispose()
    End Sub 'OnDispose

#End Region

#Region "OnSubObjectPropChanged"

    ''' <summary>
    ''' Searches linearly for the slot whose appearance raised the change; a match is re-raised
    ''' under that slot's id with the original change nested, otherwise the change is forwarded as
    ''' is.
    ''' </summary>
    Protected Overrides Sub OnSubObjectPropChanged(ByVal propChange As PropChangeInfo)
        Dim index As Integer = -1

        For i As Integer = 0 To Me.AppearanceHolders.Length - 1
            If Me.HasAppearance(i) AndAlso Me.GetAppearance(i) Is propChange.Source Then
                index = i
                Exit For
            End If
        Next

        If index >= 0 AndAlso Me.appearancePropIds IsNot Nothing Then
            Me.NotifyPropChange(Me.appearancePropIds(index), propChange)
        Else
            Me.NotifyPropChange(propChange)
        End If
    End Sub 'OnSubObjectPropChanged

#End Region

#End Region ' Methods

End Class 'AppearanceManager

#End Region

#Region "ValueEmbeddableEditorOwner"

''' <summary>
''' Editor owner whose value comes from the constructor, whatever owner context is asked for.
''' </summary>
Friend Class ValueEmbeddableEditorOwner
    Inherits Infragistics.Win.UltraWinEditors.DefaultEditorOwner
    Public Sub New(ByVal dataValue As Object)
        Me.dataValue = dataValue
    End Sub

    Private dataValue As Object = Nothing

    Public Overrides Function GetValue(ByVal ownerContext As Object) As Object
        Return dataValue
    End Function
End Class 'ValueEmbeddableEditorOwner

#End Region

#Region "CellContextProvider"

''' <summary>
''' Condition context provider bound to one row and column; the constructor throws
''' ArgumentNullException if either is Nothing.
''' </summary>
Friend Class CellContextProvider
    Implements IConditionContextProvider
    Public Sub New(ByVal row As UltraGridRow, ByVal column As UltraGridColumn)
        If row Is Nothing OrElse column Is Nothing Then
            Throw New ArgumentNullException
        End If

        Me.baseRow = row
        Me.baseColumn = column
    End Sub

    Private baseRow As UltraGridRow = Nothing
    Private baseColumn As UltraGridColumn = Nothing

#Region "IConditionContextProvider Members"

    ''' <summary>
    ''' The cell is looked up from the row's Cells collection on each read rather than cached.
    ''' </summary>
    Public ReadOnly Property Context() As Object Implements IConditionContextProvider.Context
        Get
            Return Me.baseRow.Cells(baseColumn)
        End Get
    End Property

#End Region
End Class 'CellContextProvider

#End Region

#Region "GroupCloneData"

''' <summary>
''' Plain record of a group's width limits, visible position and change kind, plus the group it was
''' cloned from.
''' </summary>
Friend Class GroupCloneData
    Public posChanged As PosChanged
    Public clonedFromGroup As UltraGridGroup
    Public width As Integer
    Public minWidth As Integer
    Public maxWidth As Integer
    Public visiblePosition As Integer

    Public Sub New()
        MyBase.New()
    End Sub 'New

End Class

#End Region

#Region "PositionInfo"

''' <summary>
''' Mutable holder pairing a group with a visible position and level, both stored as Short and
''' starting at 0.
''' </summary>
Friend Class PositionInfo
    Public Sub New()
        MyBase.New()
        Me.visiblePosValue = 0
        Me.levelValue = 0
        Me.groupValue = Nothing
    End Sub 'New

    Private visiblePosValue As Short
    Private levelValue As Short
    Private groupValue As UltraGridGroup

    Public Property Group() As UltraGridGroup
        Get
            Return Me.groupValue
        End Get
        Set(ByVal value As UltraGridGroup)
            Me.groupValue = value
        End Set
    End Property

    Public Property VisiblePos() As Short
        Get
            Return Me.visiblePosValue
        End Get
        Set(ByVal value As Short)
            Me.visiblePosValue = value
        End Set
    End Property

    Public Property Level() As Short
        Get
            Return Me.levelValue
        End Get
        Set(ByVal value As Short)
            Me.levelValue = value
        End Set
    End Property
End Class

#End Region
