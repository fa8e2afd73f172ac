#Region "Imports"
Imports Infragistics.Win.AppStyling
Imports Infragistics.Win
Imports Infragistics.Win.AppStyling.Definitions
Imports Infragistics.Shared
#End Region ' Imports

''' <summary>
''' Class full of static routines for dealing with roles
''' </summary>
Friend NotInheritable Class StyleUtils

	''' <summary>
	''' Slot offsets within each six-entry row of the ROLES table, as read by GetRolesHelper and
	''' GetSortedRoleNamesForCaching.
	''' </summary>
	Friend Const ROLES_STEP As Integer = 6
	''' <summary>
	''' Rows are read by adding one of these slot offsets to a row start that advances by
	''' ROLES_STEP, so the n-th row starts at n * 6; with 51 rows the table holds 306 entries, and
	''' the third row (BandHeader) starts at 12 with its name at 13.
	''' </summary>
	Friend Const ROLES_ROLE_ENUM As Integer = 0
	Friend Const ROLES_ROLE_NAME As Integer = 1
	Friend Const ROLES_BASE_ROLE_NAME As Integer = 2
	''' <summary>
	''' The states slot holds a RoleState array rather than one value; GetRolesHelper ORs its
	''' members into a single mask.
	''' </summary>
	Friend Const ROLES_STATES As Integer = 3
	''' <summary>
	''' The components slot is a ComponentType bit mask; a row is used for a component when that
	''' mask And the requested component is non-zero.
	''' </summary>
	Friend Const ROLES_ASSOCIATED_COMPONENTS As Integer = 4
	Friend Const ROLES_SUPPORTED_PROPS As Integer = 5

#Region "CustomPropertyName enum"


' BR008611 - added 
Friend Enum CustomProperty
	''' <summary>
	''' Members take implicit values 0 to 22, and each value does three jobs: index into the names
	''' array from GetCustomPropertyNames, row number in GetCustomPropertiesInfo (row start = value
	''' * 7), and integer key in the layout and band property caches. A member added after
	''' WrapHeaderText needs LastValue moved to it and a new row filled in, or indexing the info
	''' array goes out of range.
	''' </summary>
	AddNewBoxButtonConnectorColor
	AddNewBoxButtonConnectorStyle
	CardCollapsedIndicatorImage
	CardExpandedIndicatorImage
	FilterDropDownButtonImage
	FilterDropDownButtonImageActive
	FixedCellSeparatorColor
	FixedHeaderOffImage
	FixedHeaderOnImage
	FixedRowOffImage
	FixedRowOnImage
	GroupByBoxButtonConnectorColor
	GroupByBoxButtonConnectorStyle
	RowConnectorColor
	RowConnectorStyle
	ColScrollRegionSplitBoxWidth
	RowScrollRegionSplitBoxHeight
	ColScrollRegionSplitterBarWidth
	RowScrollRegionSplitterBarHeight
	RowSelectorHeaderStyle
	RowSelectorStyle
	SummaryButtonImage
	WrapHeaderText

	' this should be the last one
	LastValue = WrapHeaderText
End Enum
#End Region ' CustomPropertyName enum

#Region "CachedPropertyId enum"

	''' <summary>
	''' Values combine with Or: AllGrids is 7 and All is 15. Callers test membership with And, so a
	''' row marked AllGrids matches Grid, Combo or DropDown but not ColumnChooser.
	''' </summary>
	<Flags()> Friend Enum ComponentType
		Grid = 1
		Combo = 2
		DropDown = 4
		ColumnChooser = 8
		AllGrids = Grid Or Combo Or DropDown
		All = Grid Or Combo Or DropDown Or ColumnChooser
	End Enum

	' IMPORTANT: If you add any new cached properties, make sure you add them
	' in both the Layout grid cached property list and in each Band.
	'
	' ALSO: don't change any existing property value!!!
	Friend Enum CachedProperty
		'Role props
		BorderStyleCardArea = 23
		''' <summary>
		''' Values start at 23, right after CustomProperty's last value of 22, because both enums
		''' are passed as plain integers into the same layout and band property caches; overlapping
		''' values would make a custom property and a cached property read and overwrite each
		''' other's entry.
		''' </summary>
		BorderStyleCell = 24
		BorderStyleFilterCell = 25
		BorderStyleFilterOperator = 26
		BorderStyleFilterRow = 27
		BorderStyleHeader = 28
		BorderStyleRow = 29
		BorderStyleRowSelector = 30
		BorderStyleSpecialRowSeparator = 31
		BorderStyleSummaryFooter = 32
		BorderStyleSummaryFooterCaption = 33
		BorderStyleSummaryValue = 34
		BorderStyleTemplateAddRow = 35

		BorderStyleLayout = 36
		BorderStyleGridCaption = 37
		BorderStyleCombo = 38
		BorderStyleGroupByBoxColumnHeader = 39
		BorderStyleGroupByBoxPrompt = 40

		BorderStyleExpansionIndicator = 41
		BorderStyleGroupByExpansionIndicator = 42
		BorderStyleSplitBox = 43
		ButtonStyleCombo = 44
		ButtonStyleLayout = 45

		ButtonStyleAddNewBoxButton = 46
		ButtonStyleCellButton = 47
		ButtonStyleCellEditButton = 48
		ButtonStyleFilterClearButton = 49
		ButtonStyleColumnChooserButton = 50

		''' <summary>
		''' Stores a UIElementDisplayStyle that is the resolved value
		''' of the ViewStyle for the layout. 
		''' </summary>
		DisplayStyle = 51

		''' <summary>
		''' HeaderStyleLayout is the highest value and LastValue aliases it, so an entry placed
		''' after it must also take over LastValue.
		''' </summary>
		HeaderStyleLayout = 52

		LastValue = HeaderStyleLayout
	End Enum

#End Region ' CachedPropertyId enum

#Region "Private Constructor"

	''' <summary>
	''' Private so the class cannot be instantiated; every member is Shared.
	''' </summary>
	Private Sub New()
End Sub
#End Region ' Private Constructor

#Region "Public Methods"

       ''' <summary>
       ''' Reads the UseControlInfo flag of the ResolutionOrderInfo that GetResolutionOrder builds
       ''' from the layout's component role, which may be Nothing.
       ''' </summary>
       Friend Shared Function UseControlInfo(ByVal layout As UltraGridLayout) As Boolean
           Return StyleUtils.GetResolutionOrder(layout).UseControlInfo
       End Function

       ''' <summary>
       ''' Returns ResolutionOrder.Default when the layout, its grid or the grid's component role is
       ''' Nothing, otherwise the role's own order. Every CachePropertyValue path hands this value
       ''' to CalculateResolvedValue, so it governs how the style, control, default and resolve
       ''' values are weighed.
       ''' </summary>
       Friend Shared Function GetResolutionOrderEnum(ByVal layout As UltraGridLayout) As ResolutionOrder
           Dim role As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)

           If role Is Nothing Then
               Return ResolutionOrder.Default
           End If

           Return role.ResolutionOrder
       End Function

       ''' <summary>
       ''' Unlike GetResolutionOrderEnum, this passes the component role straight to
       ''' ComponentRole.GetResolutionOrderInfo even when it is Nothing, leaving the missing-role
       ''' case to that library method.
       ''' </summary>
       Friend Shared Function GetResolutionOrder(ByVal layout As UltraGridLayout) As Infragistics.Win.AppStyling.ResolutionOrderInfo
           Return Infragistics.Win.AppStyling.ComponentRole.GetResolutionOrderInfo(StyleUtils.GetComponentRole(layout))
       End Function

   ''' <summary>
   ''' The overloads without a resOrder argument call the ByRef overload with a local and discard
   ''' the ResolutionOrderInfo it fills.
   ''' </summary>
   Friend Shared Function GetRole(ByVal band As UltraGridBand, ByVal role As Role) As Infragistics.Win.AppStyling.UIRole
       Dim ro As Infragistics.Win.AppStyling.ResolutionOrderInfo
       Return StyleUtils.GetRole(band, role, ro)
   End Function
   ''' <summary>
   ''' Band, column and header overloads all reduce to the layout overload: a header goes through
   ''' its Band, and a band or column through its Layout. The band, column or header must not be
   ''' Nothing, because its member is read before any check.
   ''' </summary>
   Friend Shared Function GetRole(ByVal band As UltraGridBand, ByVal role As Role, ByRef resOrder As Infragistics.Win.AppStyling.ResolutionOrderInfo) As Infragistics.Win.AppStyling.UIRole
       Return StyleUtils.GetRole(band.Layout, role, resOrder)
   End Function

   Friend Shared Function GetRole(ByVal column As UltraGridColumn, ByVal role As Role) As Infragistics.Win.AppStyling.UIRole
       Dim ro As Infragistics.Win.AppStyling.ResolutionOrderInfo
       Return StyleUtils.GetRole(column, role, ro)
   End Function
   Friend Shared Function GetRole(ByVal column As UltraGridColumn, ByVal role As Role, ByRef resOrder As Infragistics.Win.AppStyling.ResolutionOrderInfo) As Infragistics.Win.AppStyling.UIRole
       Return StyleUtils.GetRole(column.Layout, role, resOrder)
   End Function

   Friend Shared Function GetRole(ByVal header As HeaderBase, ByVal role As Role, ByRef resOrder As Infragistics.Win.AppStyling.ResolutionOrderInfo) As Infragistics.Win.AppStyling.UIRole
       Return StyleUtils.GetRole(header.Band, role, resOrder)
   End Function

   Friend Shared Function GetRole(ByVal layout As UltraGridLayout, ByVal role As Role) As Infragistics.Win.AppStyling.UIRole
       Dim ro As Infragistics.Win.AppStyling.ResolutionOrderInfo
       Return StyleUtils.GetRole(layout, role, ro)
   End Function
   Friend Shared Function GetRole(ByVal layout As UltraGridLayout, ByVal role As Role, ByRef resOrder As Infragistics.Win.AppStyling.ResolutionOrderInfo) As Infragistics.Win.AppStyling.UIRole
       ' A missing layout, grid or component role gives Nothing. resOrder is assigned before
       ' the role lookup.
       Dim compRole As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)
       resOrder = Infragistics.Win.AppStyling.ComponentRole.GetResolutionOrderInfo(compRole)
       If compRole Is Nothing Then
           Return Nothing
       End If
       ' The Role is passed as its integer value, so renumbering the Role enum changes the integer
       ' every caller sends to the component role.
       Return compRole.GetRole(CInt(role))
   End Function

   ' BR08611 - added methods
   Friend Shared Function GetCachedPropertyVal(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CustomProperty, ByRef val As Object) As Boolean
       Return StyleUtils.GetCachedPropertyVal(layout, CInt(prop), val)
   End Function
   Friend Shared Function GetCachedPropertyVal(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CachedProperty, ByRef val As Object) As Boolean
       Return StyleUtils.GetCachedPropertyVal(layout, CInt(prop), val)
   End Function
   ''' <summary>
   ''' A Nothing layout reports a miss and sets val to Nothing, so callers fall through to computing
   ''' the value themselves; with a layout, the result is whatever its cache's GetCachedProperty
   ''' reports for this key.
   ''' </summary>
   Private Shared Function GetCachedPropertyVal(ByVal layout As UltraGridLayout, ByVal prop As Integer, ByRef val As Object) As Boolean
       If layout IsNot Nothing Then
           Return layout.propertyCache.GetCachedProperty(prop, val)
       End If

       val = Nothing
       Return False
   End Function

   Friend Shared Function GetCachedPropertyVal(ByVal band As UltraGridBand, ByVal prop As StyleUtils.CustomProperty, ByRef val As Object) As Boolean
       Return StyleUtils.GetCachedPropertyVal(band, CInt(prop), val)
   End Function
   Friend Shared Function GetCachedPropertyVal(ByVal band As UltraGridBand, ByVal prop As StyleUtils.CachedProperty, ByRef val As Object) As Boolean
       Return StyleUtils.GetCachedPropertyVal(band, CInt(prop), val)
   End Function
   ''' <summary>
   ''' Unlike the layout version there is no Nothing check: the band and its propertyCache must
   ''' exist.
   ''' </summary>
   Private Shared Function GetCachedPropertyVal(ByVal band As UltraGridBand, ByVal prop As Integer, ByRef val As Object) As Boolean
       Return band.propertyCache.GetCachedProperty(prop, val)
   End Function

   ''' <summary>
   ''' Read-through cache for a custom property. A hit returns the stored value as is. A miss
   ''' resolves the style, control, default and resolve values and stores the result, so later calls
   ''' skip resolution until DirtyCachedPropertyVals clears the cache. With a Nothing layout every
   ''' call misses, and the value is resolved again without being cached.
   ''' </summary>
   Friend Shared Function GetCachedPropertyVal( _
       ByVal layout As UltraGridLayout, _
       ByVal prop As StyleUtils.CustomProperty, _
       ByVal controlVal As Object, _
       ByVal defVal As Object, _
       ByVal resolveVal As Object) As Object

       Dim val As Object

       ' val is only meaningful on a hit; on a miss it is replaced by the freshly resolved and
       ' cached value.
       If Not StyleUtils.GetCachedPropertyVal(layout, prop, val) Then
           val = StyleUtils.CachePropertyValue(layout, prop, _
                controlVal, defVal, resolveVal)
       End If

       Return val
   End Function


       ''' <summary>
       ''' Takes the border style set on the UIRole for role (Default when there is none). It
       ''' resolves that against the control value, using the enum's zero value (what Nothing
       ''' converts to) as the default, and caches the result under prop on the layout.
       ''' </summary>
       Friend Shared Function CacheBorderStylePropertyValue(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CachedProperty, ByVal role As Role, ByVal controlVal As UIElementBorderStyle, ByVal resolveVal As UIElementBorderStyle) As Object
           Dim styleVal As UIElementBorderStyle = StyleUtils.GetRoleBorderStyle(layout, role)
           ' convert the controlVal to being Object type
           Return StyleUtils.CachePropertyValue(layout, prop, styleVal, controlVal, CType(Nothing, UIElementBorderStyle), resolveVal)
       End Function

       ''' <summary>
       ''' Same as the layout version except the result goes into the band's cache; the role's
       ''' border style is still looked up through the band's layout.
       ''' </summary>
       Friend Shared Function CacheBorderStylePropertyValue(ByVal band As UltraGridBand, ByVal prop As StyleUtils.CachedProperty, ByVal role As Role, ByVal controlVal As UIElementBorderStyle, ByVal resolveVal As UIElementBorderStyle) As Object
           Dim styleVal As UIElementBorderStyle = StyleUtils.GetRoleBorderStyle(band, role)
           ' convert the controlVal to being Object type
           Return StyleUtils.CachePropertyValue(band, prop, styleVal, controlVal, CType(Nothing, UIElementBorderStyle), resolveVal)
       End Function

       ''' <summary>
       ''' The button style is looked up through the band's layout, with GetRoleButtonStyle also
       ''' passing the component role into UIRole.GetButtonStyle. The resolved value is then cached
       ''' on the band rather than on the layout.
       ''' </summary>
       Friend Shared Function CacheButtonStylePropertyValue(ByVal band As UltraGridBand, ByVal prop As StyleUtils.CachedProperty, ByVal role As Role, ByVal controlVal As UIElementButtonStyle, ByVal resolveVal As UIElementButtonStyle) As Object
           Dim styleVal As UIElementButtonStyle = StyleUtils.GetRoleButtonStyle(band.Layout, role)
           ' convert the controlVal to being Object type
           Return StyleUtils.CachePropertyValue(band, prop, styleVal, controlVal, CType(Nothing, UIElementButtonStyle), resolveVal)
       End Function


       Friend Shared Function CacheButtonStylePropertyValue(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CachedProperty, ByVal role As Role, ByVal controlVal As UIElementButtonStyle, ByVal resolveVal As UIElementButtonStyle) As Object
           Dim styleVal As UIElementButtonStyle = StyleUtils.GetRoleButtonStyle(layout, role)
           ' convert the controlVal to being Object type
           Return StyleUtils.CachePropertyValue(layout, prop, styleVal, controlVal, CType(Nothing, UIElementButtonStyle), resolveVal)
       End Function

       ''' <summary>
       ''' Variant without a Role: the style value is the component role's own ButtonStyle rather
       ''' than a UIRole's.
       ''' </summary>
       Friend Shared Function CacheButtonStylePropertyValue(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CachedProperty, ByVal controlVal As UIElementButtonStyle, ByVal resolveVal As UIElementButtonStyle) As Object
           Dim styleVal As UIElementButtonStyle = StyleUtils.GetComponentRoleButtonStyle(layout)
           ' convert the controlVal to being Object type
           Return StyleUtils.CachePropertyValue(layout, prop, styleVal, controlVal, CType(Nothing, UIElementButtonStyle), resolveVal)
       End Function


   ''' <summary>
   ''' Core resolve-and-store step shared by the other layout cache methods. CalculateResolvedValue
   ''' combines the four values under the layout's resolution order, the result is written to
   ''' propertyCache under propIndex, and the same value is returned so callers need not read it
   ''' back. The layout is used only for the resolution order, so propertyCache must be non-Nothing
   ''' even though layout may be.
   ''' </summary>
   Friend Shared Function CachePropertyValue(ByVal layout As UltraGridLayout, ByVal propertyCache As AppStyling.StylePropertyCache, ByVal propIndex As Integer, ByVal styleVal As Object, ByVal controlVal As Object, ByVal defVal As Object, ByVal resolveVal As Object) As Object
           ' convert the controlVal to being Object type
           Dim val As Object = Infragistics.Win.AppStyling.StyleUtilities.CalculateResolvedValue( _
               StyleUtils.GetResolutionOrderEnum(layout), _
               styleVal, _
               controlVal, _
               defVal, resolveVal)
           ' Writing before returning is what lets the GetCachedPropertyVal overloads find this
           ' value on the next call.
           propertyCache.CachePropertyValue(propIndex, val)
           Return val
   End Function
   Friend Shared Function CachePropertyValue(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CachedProperty, ByVal styleVal As Object, ByVal controlVal As Object, ByVal defVal As Object, ByVal resolveVal As Object) As Object
       If layout IsNot Nothing Then
           Return StyleUtils.CachePropertyValue(layout, layout.propertyCache, CInt(prop), _
               styleVal, controlVal, defVal, resolveVal)
       End If

       ' Without a layout there is neither a cache nor a resolution order. The style value is
       ' ignored, and ResolveValueHelper picks among the control, default and resolve values
       ' without storing anything.
       Return ResolveValueHelper(controlVal, defVal, resolveVal)

   End Function
   ''' <summary>
   ''' No Nothing check on band. band.Layout is used only for the resolution order, and the value
   ''' lands in the band's cache, not the layout's.
   ''' </summary>
   Friend Shared Function CachePropertyValue(ByVal band As UltraGridBand, ByVal prop As StyleUtils.CachedProperty, ByVal styleVal As Object, ByVal controlVal As Object, ByVal defVal As Object, ByVal resolveVal As Object) As Object
       ' convert the controlVal to being Object type
       Dim val As Object = Infragistics.Win.AppStyling.StyleUtilities.CalculateResolvedValue( _
           StyleUtils.GetResolutionOrderEnum(band.Layout), _
           styleVal, _
           controlVal, _
           defVal, resolveVal)
       band.propertyCache.CachePropertyValue(prop, val)
       Return val
   End Function


   ' BR21932
   ' Added method to resolve return control val, def val or resolve val
   Private Shared Function ResolveValueHelper(ByVal val As Object, _
                                              ByVal defVal As Object, _
                                              ByVal resolveVal As Object) As Object

       ' The first test compares references: if the default is the same object as the resolve
       ' value, there is nothing to substitute and val comes back unchanged, even when it is
       ' Nothing. Separately boxed values are different references, so two equal enum values
       ' passed as Object still reach the Equals test.
       If defVal IsNot resolveVal Then
           ' Fixed defaultable properties are stored as BOOLEAN values
           ' so we need to use the Equals method when comparing the values
           ' for those with a resolve value that is not the same as the def val.

           If val Is Nothing OrElse _
               Object.Equals(val, defVal) Then

               ' Example: val = DefaultableBoolean.Default, defVal = DefaultableBoolean.Default,
               ' resolveVal = DefaultableBoolean.True, each boxed separately. The references
               ' differ and Equals matches val to defVal, so True is returned; with val = False
               ' the result stays False.
               Return resolveVal
           End If
       End If

       Return val
   End Function

   ' BR08651
   ' Fixed this method to account for the utilizeProperty flag
   Friend Shared Function CachePropertyValue(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CustomProperty, ByVal controlVal As Object, ByVal defVal As Object, ByVal resolveVal As Object) As Object
       If layout IsNot Nothing Then
           ' The style value is the component role's custom property of the same name, or Nothing
           ' when there is no role or the role does not define it.
           Dim styleVal As Object = StyleUtils.GetStylePropertyValue(layout, prop)
           Return StyleUtils.CachePropertyValue(layout, layout.propertyCache, CInt(prop), _
               styleVal, controlVal, defVal, resolveVal)
       End If

       ' No layout: resolve without caching, exactly as the CachedProperty overload does.
       Return ResolveValueHelper(controlVal, defVal, resolveVal)
   End Function


       ' BR08651
       ' Added method to get the style property value and handle the utilizeProperty flag
       Friend Shared Function GetStylePropertyValue(ByVal layout As UltraGridLayout, ByVal prop As StyleUtils.CustomProperty) As Object
           Dim role As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)
           ' The name comes from slot 0 of the property's row in GetCustomPropertiesInfo; for
           ' example CustomProperty.RowConnectorStyle (14) has its row at entries 98 to 104 and
           ' maps to "RowConnectorStyle".
           Dim name As String = StyleUtils.GetCustomPropertyName(prop)

           ' HasProperty is checked first, so GetProperty is only called for properties the role
           ' actually defines; every other case gives Nothing.
           If role Is Nothing OrElse Not role.HasProperty(name) Then
               Return Nothing
           End If

           Return role.GetProperty(name)
       End Function
   ' BR08651
   ' Fixed this method to account for the utilizeProperty flag
   Friend Shared Function CachePropertyValue(ByVal band As UltraGridBand, ByVal prop As StyleUtils.CustomProperty, ByVal controlVal As Object, ByVal defVal As Object, ByVal resolveVal As Object) As Object
       ' The layout is taken from the band, so band must not be Nothing; the cache written below
       ' is the band's, not the layout's.
       Dim layout As UltraGridLayout = band.Layout

       Dim role As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)

       ' Only caches when a component role exists. Without one, the value is resolved on every
       ' call and nothing is stored, so the next GetCachedPropertyVal on this band misses again.
       If role IsNot Nothing Then
           Dim styleVal As Object = StyleUtils.GetStylePropertyValue(layout, prop)
           Dim val As Object = Infragistics.Win.AppStyling.StyleUtilities.CalculateResolvedValue( _
                   StyleUtils.GetResolutionOrderEnum(layout), _
                   styleVal, _
                   controlVal, _
                   defVal, resolveVal)
           band.propertyCache.CachePropertyValue(CInt(prop), val)

           Return val
       End If

       Return ResolveValueHelper(controlVal, defVal, resolveVal)
   End Function

   ''' <summary>
   ''' Delegates to the layout overload, so band-level and layout-level callers see the same role
   ''' border style.
   ''' </summary>
   Friend Shared Function GetRoleBorderStyle(ByVal band As UltraGridBand, ByVal eRole As Role) As UIElementBorderStyle
       Return StyleUtils.GetRoleBorderStyle(band.Layout, eRole)
   End Function
   ''' <summary>
   ''' Default when no UIRole is found for eRole, which includes a missing layout, grid or component
   ''' role.
   ''' </summary>
   Friend Shared Function GetRoleBorderStyle(ByVal layout As UltraGridLayout, ByVal eRole As Role) As UIElementBorderStyle
       Dim role As Infragistics.Win.AppStyling.UIRole = StyleUtils.GetRole(layout, eRole)

       If role Is Nothing Then
           Return UIElementBorderStyle.Default
       End If

       Return role.BorderStyle
   End Function

       ''' <summary>
       ''' Reads the ButtonStyle set on the component role itself; Default when there is no
       ''' component role.
       ''' </summary>
       Friend Shared Function GetComponentRoleButtonStyle(ByVal layout As UltraGridLayout) As UIElementButtonStyle
           Dim role As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)
           If role Is Nothing Then
               Return UIElementButtonStyle.Default
           End If

           Return role.ButtonStyle
       End Function


       ''' <summary>
       ''' The component role is fetched alongside the UIRole and handed to GetButtonStyle; when the
       ''' UIRole is missing, the component role goes unused and Default is returned.
       ''' </summary>
       Friend Shared Function GetRoleButtonStyle(ByVal layout As UltraGridLayout, ByVal eRole As Role) As UIElementButtonStyle
           Dim role As Infragistics.Win.AppStyling.UIRole = StyleUtils.GetRole(layout, eRole)
           Dim compRole As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)

           If role Is Nothing Then
               Return UIElementButtonStyle.Default
           End If

           Return role.GetButtonStyle(compRole)
       End Function


   ' BR11899 added
   Friend Shared Function GetComponentRoleHeaderStyle(ByVal layout As UltraGridLayout) As HeaderStyle

       ' HeaderStyle.Default when the layout, grid or component role is missing, otherwise the
       ' component role's HeaderStyle.
       Dim role As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)
       If role Is Nothing Then
           Return HeaderStyle.Default
       End If

       Return role.HeaderStyle
   End Function

   ' BR08651
   ' Changed method to call ClearCachedPropertyValues on the component role
   Friend Shared Sub DirtyCachedPropertyVals(ByVal layout As UltraGridLayout)

       ' Clears three places in order: the component role's cached values, the layout's property
       ' cache, then each band's. Skipping any of them would let earlier resolved values keep
       ' coming back from the GetCachedPropertyVal calls for that owner.
       Dim role As Infragistics.Win.AppStyling.ComponentRole = StyleUtils.GetComponentRole(layout)
       If role IsNot Nothing Then
           role.ClearCachedPropertyValues()
       End If

       If layout IsNot Nothing Then

           ' BR26216
           ' Don't call DirtyCachedVals since it not only clears the cached
           ' properties, it also calls BumpCellChildElementsCacheVersion which
           ' causes them to be all marked as dirty (and thereby regenerated
           ' the next time the cell is drawn). It is not necessary for the
           ' styles to repopulate themselves from the UIRole
           If layout.propertyCache IsNot Nothing Then
               layout.propertyCache.ClearCachedPropertyValues()
           End If

           If layout.Bands IsNot Nothing Then
               Dim band As UltraGridBand
               ' Bands are walked with their typed enumerator; a band whose propertyCache is
               ' Nothing is skipped, as is the layout's when its cache is Nothing.
               Dim bandEnum As BandEnumerator = layout.Bands.GetEnumerator()

               While bandEnum.MoveNext()
                   band = bandEnum.Current

                   ' BR26216
                   ' Instead of calling DirtyCachedVals call ClearCachedPropertyValues 
                   ' directly on each band
                   If band.propertyCache IsNot Nothing Then
                       band.propertyCache.ClearCachedPropertyValues()
                   End If
               End While
           End If
       End If
   End Sub


#End Region ' Public Methods

       ' BR008611 - added custom property infrastructure
#Region "Custom Property Infrastructure"

#Region "GetCustomPropertyName"

''' <summary>
''' Builds the names array once from slot 0 of each seven-entry row and keeps it in
''' cachedCustomPropertyNames for later calls. Example: 161 info entries give 161 \ 7 = 23 names,
''' and the row starting at 154 fills names(22).
''' </summary>
Private Shared Function GetCustomPropertyNames() As String()
	' The cached array instance itself is returned, so writing into it would change the names seen
	' by every later caller.
	If Not StyleUtils.cachedCustomPropertyNames Is Nothing Then
		Return StyleUtils.cachedCustomPropertyNames
	End If

	Dim propInfo As Object() = StyleUtils.GetCustomPropertiesInfo()

	Dim names() As String = New String(propInfo.Length \ 7 - 1) {}

	' index \ 7 turns a row start back into the CustomProperty value, so names(i) is the name of
	' the property whose value is i.
	For index As Integer = 0 To propInfo.Length - 1 Step 7
		names(index \ 7) = CStr(propInfo(index))
	Next index

	StyleUtils.cachedCustomPropertyNames = names

	Return names
End Function

''' <summary>
''' Stays Nothing until GetCustomPropertyNames first runs; nothing in this class resets it, so the
''' names are computed only once.
''' </summary>
Private Shared cachedCustomPropertyNames As String() = Nothing

''' <summary>
''' prop is used directly as the array index, so it must be a real CustomProperty value from 0 to
''' LastValue; any other value raises IndexOutOfRangeException.
''' </summary>
Friend Shared Function GetCustomPropertyName(ByVal prop As CustomProperty) As String
	Dim names() As String = StyleUtils.GetCustomPropertyNames()
       Return names(CInt(prop))
   End Function
#End Region ' GetCustomPropertyName

#Region "GetCustomPropertiesInfo"

   ' BR08651
   ' Don't set WrapHeaderText's constraint anymore since specifying Custom
   ' forces the developer to specify the custom values list
   Private Shared Function GetCustomPropertiesInfo() As Object()
       ' Seven slots per property: 0 name, 1 value Type, 2 default value, 3 converter, 4
       ' constraint, 5 ComponentType mask, 6 resource key for the description. Slots 3 and 4 are
       ' never assigned here, so they remain Nothing. The size follows LastValue, 7 * 23 = 161
       ' entries, and a new array is built on every call.
       Dim props As Object() = New Object(7 * (CInt(CustomProperty.LastValue) + 1) - 1) {}

       ' Each row starts at the property's value times 7, so AddNewBoxButtonConnectorColor (0)
       ' fills entries 0 to 6.
       props(CInt(CustomProperty.AddNewBoxButtonConnectorColor) * 7 + 0) = "AddNewBoxButtonConnectorColor"
       props(CInt(CustomProperty.AddNewBoxButtonConnectorColor) * 7 + 1) = GetType(Color)
       props(CInt(CustomProperty.AddNewBoxButtonConnectorColor) * 7 + 2) = Color.Empty
       props(CInt(CustomProperty.AddNewBoxButtonConnectorColor) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.AddNewBoxButtonConnectorColor) * 7 + 6) = "LD_SpecialBoxBase_P_ButtonConnectorColor"

       props(CInt(CustomProperty.AddNewBoxButtonConnectorStyle) * 7 + 0) = "AddNewBoxButtonConnectorStyle"
       props(CInt(CustomProperty.AddNewBoxButtonConnectorStyle) * 7 + 1) = GetType(UIElementBorderStyle)
       props(CInt(CustomProperty.AddNewBoxButtonConnectorStyle) * 7 + 2) = UIElementBorderStyle.Default
       props(CInt(CustomProperty.AddNewBoxButtonConnectorStyle) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.AddNewBoxButtonConnectorStyle) * 7 + 6) = "LD_SpecialBoxBase_P_ButtonConnectorStyle"

       props(CInt(CustomProperty.CardCollapsedIndicatorImage) * 7 + 0) = "CardCollapsedIndicatorImage"
       props(CInt(CustomProperty.CardCollapsedIndicatorImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.CardCollapsedIndicatorImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.CardCollapsedIndicatorImage) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.CardCollapsedIndicatorImage) * 7 + 6) = "LD_Layout_CardCollapsedIndicatorImage"

       props(CInt(CustomProperty.CardExpandedIndicatorImage) * 7 + 0) = "CardExpandedIndicatorImage"
       props(CInt(CustomProperty.CardExpandedIndicatorImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.CardExpandedIndicatorImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.CardExpandedIndicatorImage) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.CardExpandedIndicatorImage) * 7 + 6) = "LD_Layout_CardExpandedIndicatorImage"

       props(CInt(CustomProperty.FilterDropDownButtonImage) * 7 + 0) = "FilterDropDownButtonImage"
       props(CInt(CustomProperty.FilterDropDownButtonImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.FilterDropDownButtonImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.FilterDropDownButtonImage) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.FilterDropDownButtonImage) * 7 + 6) = "LDR_FilterDropDownButtonImage"

       props(CInt(CustomProperty.FilterDropDownButtonImageActive) * 7 + 0) = "FilterDropDownButtonImageActive"
       props(CInt(CustomProperty.FilterDropDownButtonImageActive) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.FilterDropDownButtonImageActive) * 7 + 2) = Nothing
       props(CInt(CustomProperty.FilterDropDownButtonImageActive) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.FilterDropDownButtonImageActive) * 7 + 6) = "LDR_FilterDropDownButtonImageActive"

       props(CInt(CustomProperty.FixedCellSeparatorColor) * 7 + 0) = "FixedCellSeparatorColor"
       props(CInt(CustomProperty.FixedCellSeparatorColor) * 7 + 1) = GetType(Color)
       props(CInt(CustomProperty.FixedCellSeparatorColor) * 7 + 2) = Color.Empty
       props(CInt(CustomProperty.FixedCellSeparatorColor) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.FixedCellSeparatorColor) * 7 + 6) = "LDR_UltraGridOverride_P_FixedCellSeparatorColor"

       props(CInt(CustomProperty.FixedHeaderOffImage) * 7 + 0) = "FixedHeaderOffImage"
       props(CInt(CustomProperty.FixedHeaderOffImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.FixedHeaderOffImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.FixedHeaderOffImage) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.FixedHeaderOffImage) * 7 + 6) = "LDR_FixedHeaderOffImage"

       props(CInt(CustomProperty.FixedHeaderOnImage) * 7 + 0) = "FixedHeaderOnImage"
       props(CInt(CustomProperty.FixedHeaderOnImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.FixedHeaderOnImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.FixedHeaderOnImage) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.FixedHeaderOnImage) * 7 + 6) = "LDR_FixedHeaderOnImage"

       props(CInt(CustomProperty.FixedRowOffImage) * 7 + 0) = "FixedRowOffImage"
       props(CInt(CustomProperty.FixedRowOffImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.FixedRowOffImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.FixedRowOffImage) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.FixedRowOffImage) * 7 + 6) = "LDR_FixedRowOffImage"

       props(CInt(CustomProperty.FixedRowOnImage) * 7 + 0) = "FixedRowOnImage"
       props(CInt(CustomProperty.FixedRowOnImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.FixedRowOnImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.FixedRowOnImage) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.FixedRowOnImage) * 7 + 6) = "LDR_FixedRowOnImage"

       props(CInt(CustomProperty.GroupByBoxButtonConnectorColor) * 7 + 0) = "GroupByBoxButtonConnectorColor"
       props(CInt(CustomProperty.GroupByBoxButtonConnectorColor) * 7 + 1) = GetType(Color)
       props(CInt(CustomProperty.GroupByBoxButtonConnectorColor) * 7 + 2) = Color.Empty
       props(CInt(CustomProperty.GroupByBoxButtonConnectorColor) * 7 + 5) = ComponentType.Grid
       ' GroupByBoxButtonConnectorColor reuses the description resource key of
       ' AddNewBoxButtonConnectorColor, and the two connector style rows likewise share one key.
       props(CInt(CustomProperty.GroupByBoxButtonConnectorColor) * 7 + 6) = "LD_SpecialBoxBase_P_ButtonConnectorColor"

       props(CInt(CustomProperty.GroupByBoxButtonConnectorStyle) * 7 + 0) = "GroupByBoxButtonConnectorStyle"
       props(CInt(CustomProperty.GroupByBoxButtonConnectorStyle) * 7 + 1) = GetType(UIElementBorderStyle)
       props(CInt(CustomProperty.GroupByBoxButtonConnectorStyle) * 7 + 2) = UIElementBorderStyle.Default
       props(CInt(CustomProperty.GroupByBoxButtonConnectorStyle) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.GroupByBoxButtonConnectorStyle) * 7 + 6) = "LD_SpecialBoxBase_P_ButtonConnectorStyle"

       props(CInt(CustomProperty.RowConnectorColor) * 7 + 0) = "RowConnectorColor"
       props(CInt(CustomProperty.RowConnectorColor) * 7 + 1) = GetType(Color)
       props(CInt(CustomProperty.RowConnectorColor) * 7 + 2) = Color.Empty
       props(CInt(CustomProperty.RowConnectorColor) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.RowConnectorColor) * 7 + 6) = "LD_UltraGridLayout_P_RowConnectorColor"

       props(CInt(CustomProperty.RowConnectorStyle) * 7 + 0) = "RowConnectorStyle"
       props(CInt(CustomProperty.RowConnectorStyle) * 7 + 1) = GetType(RowConnectorStyle)
       props(CInt(CustomProperty.RowConnectorStyle) * 7 + 2) = RowConnectorStyle.Default
       props(CInt(CustomProperty.RowConnectorStyle) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.RowConnectorStyle) * 7 + 6) = "LD_UltraGridLayout_P_RowConnectorStyle"

       props(CInt(CustomProperty.ColScrollRegionSplitBoxWidth) * 7 + 0) = "ColScrollRegionSplitBoxWidth"
       props(CInt(CustomProperty.ColScrollRegionSplitBoxWidth) * 7 + 1) = GetType(Integer)
       props(CInt(CustomProperty.ColScrollRegionSplitBoxWidth) * 7 + 2) = 0
       props(CInt(CustomProperty.ColScrollRegionSplitBoxWidth) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.ColScrollRegionSplitBoxWidth) * 7 + 6) = "LD_Layout_ColScrollRegionSplitBoxWidth"

       props(CInt(CustomProperty.RowScrollRegionSplitBoxHeight) * 7 + 0) = "RowScrollRegionSplitBoxHeight"
       props(CInt(CustomProperty.RowScrollRegionSplitBoxHeight) * 7 + 1) = GetType(Integer)
       props(CInt(CustomProperty.RowScrollRegionSplitBoxHeight) * 7 + 2) = 0
       props(CInt(CustomProperty.RowScrollRegionSplitBoxHeight) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.RowScrollRegionSplitBoxHeight) * 7 + 6) = "LD_Layout_RowScrollRegionSplitBoxHeight"

       props(CInt(CustomProperty.ColScrollRegionSplitterBarWidth) * 7 + 0) = "ColScrollRegionSplitterBarWidth"
       props(CInt(CustomProperty.ColScrollRegionSplitterBarWidth) * 7 + 1) = GetType(Integer)
       props(CInt(CustomProperty.ColScrollRegionSplitterBarWidth) * 7 + 2) = 0
       props(CInt(CustomProperty.ColScrollRegionSplitterBarWidth) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.ColScrollRegionSplitterBarWidth) * 7 + 6) = "LD_Layout_ColScrollRegionSplitterBarWidth"

       props(CInt(CustomProperty.RowScrollRegionSplitterBarHeight) * 7 + 0) = "RowScrollRegionSplitterBarHeight"
       props(CInt(CustomProperty.RowScrollRegionSplitterBarHeight) * 7 + 1) = GetType(Integer)
       props(CInt(CustomProperty.RowScrollRegionSplitterBarHeight) * 7 + 2) = 0
       props(CInt(CustomProperty.RowScrollRegionSplitterBarHeight) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.RowScrollRegionSplitterBarHeight) * 7 + 6) = "LD_Layout_RowScrollRegionSplitterBarHeight"

       props(CInt(CustomProperty.RowSelectorHeaderStyle) * 7 + 0) = "RowSelectorHeaderStyle"
       props(CInt(CustomProperty.RowSelectorHeaderStyle) * 7 + 1) = GetType(RowSelectorHeaderStyle)
       props(CInt(CustomProperty.RowSelectorHeaderStyle) * 7 + 2) = RowSelectorHeaderStyle.Default
       props(CInt(CustomProperty.RowSelectorHeaderStyle) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.RowSelectorHeaderStyle) * 7 + 6) = "LD_UltraGridOverride_P_RowSelectorHeaderStyle"

       props(CInt(CustomProperty.RowSelectorStyle) * 7 + 0) = "RowSelectorStyle"
       ' RowSelectorStyle takes HeaderStyle as its value type and HeaderStyle.Default as its
       ' default, the same enum GetComponentRoleHeaderStyle returns.
       props(CInt(CustomProperty.RowSelectorStyle) * 7 + 1) = GetType(HeaderStyle)
       props(CInt(CustomProperty.RowSelectorStyle) * 7 + 2) = HeaderStyle.Default
       props(CInt(CustomProperty.RowSelectorStyle) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.RowSelectorStyle) * 7 + 6) = "LD_UltraGridOverride_P_RowSelectorStyle"

       props(CInt(CustomProperty.SummaryButtonImage) * 7 + 0) = "SummaryButtonImage"
       props(CInt(CustomProperty.SummaryButtonImage) * 7 + 1) = GetType(Image)
       props(CInt(CustomProperty.SummaryButtonImage) * 7 + 2) = Nothing
       props(CInt(CustomProperty.SummaryButtonImage) * 7 + 5) = ComponentType.Grid
       props(CInt(CustomProperty.SummaryButtonImage) * 7 + 6) = "LDR_SummaryButtonImage"

       ' WrapHeaderText is row 22 at entries 154 to 160, the last row in the array, and the only
       ' DefaultableBoolean property.
       props(CInt(CustomProperty.WrapHeaderText) * 7 + 0) = "WrapHeaderText"
       props(CInt(CustomProperty.WrapHeaderText) * 7 + 1) = GetType(DefaultableBoolean)
       props(CInt(CustomProperty.WrapHeaderText) * 7 + 2) = DefaultableBoolean.Default
       props(CInt(CustomProperty.WrapHeaderText) * 7 + 5) = ComponentType.AllGrids
       props(CInt(CustomProperty.WrapHeaderText) * 7 + 6) = "LD_UltraGridOverride_P_WrapHeaderText"

       Return props
   End Function
#End Region ' GetCustomPropertiesInfo

#Region "GetCustomProperties"
   ''' <summary>
   ''' Turns the info rows into AppStyleProperty definitions for one component type, keeping a row
   ''' when its slot-5 mask And the requested component is non-zero. Example: Combo (2) And AllGrids
   ''' (7) is 2, so the eight AllGrids rows are kept, while Combo And Grid (1) is 0, so the fifteen
   ''' Grid-only rows are dropped. ColumnChooser (8) matches no row and gets an empty array.
   ''' </summary>
   Friend Shared Function GetCustomProperties( _
       ByVal component As ComponentType) As AppStyling.Definitions.AppStyleProperty()

       Dim props As Object() = StyleUtils.GetCustomPropertiesInfo()

       Dim list As ArrayList = New ArrayList()
       Dim index As Integer = 0

       While index < props.Length
           Dim prop As ComponentType = DirectCast(props(5 + index), ComponentType)

           If (component And prop) <> 0 Then
               ' Slot offsets 0 to 6 are added to the row start, mirroring the layout written in
               ' GetCustomPropertiesInfo.
               Dim sprop As String = CStr(props(0 + index))
               Dim type As Type = DirectCast(props(1 + index), Type)
               Dim def As Object = props(2 + index)
               Dim conv As AppStyling.Definitions.AppStylePropertyConverter = DirectCast(props(3 + index), AppStyling.Definitions.AppStylePropertyConverter)
               Dim constraint As ValueConstraint = DirectCast(props(4 + index), ValueConstraint)

               Dim appProp As AppStyling.Definitions.AppStyleProperty = New AppStyling.Definitions.AppStyleProperty(sprop, type, conv)
               appProp.DefaultValue = def

               appProp.Constraint = constraint

               Dim resourceKey As String = CStr(props(6 + index))
               ' A missing or empty key leaves Description unset; otherwise Description is set
               ' from SR.GetString called with the key.
               If (resourceKey IsNot Nothing AndAlso resourceKey.Length > 0) Then
                   appProp.Description = Infragistics.Shared.SR.GetString(resourceKey)

               End If

               list.Add(appProp)
           End If
           ' index advances by a full row whether or not the row matched, keeping it aligned on
           ' row starts.
           index += 7
       End While

       ' ToArray with the element type gives a typed AppStyleProperty array instead of Object().
       Return DirectCast(list.ToArray(GetType(Infragistics.Win.AppStyling.Definitions.AppStyleProperty)), Infragistics.Win.AppStyling.Definitions.AppStyleProperty())
   End Function
#End Region ' GetCustomProperties

#End Region ' Custom Property Infrastructure

#Region "UIRole Utility Methods"

   ''' <summary>
   ''' A Nothing role leaves appData and flags untouched; otherwise UIRole.ResolveAppearance applies
   ''' the role's appearance for the given state to appData and flags, both passed ByRef.
   ''' </summary>
   Friend Shared Sub ResolveAppearance(ByVal role As UIRole, ByVal state As RoleState, ByRef appData As AppearanceData, ByRef flags As AppearancePropFlags)
       If Not role Is Nothing Then
           role.ResolveAppearance(appData, flags, state)
       End If
   End Sub

   Friend Shared Sub ResolveAppearance(ByVal role As UIRole, ByVal state As RoleState, ByRef appData As AppearanceData, ByRef context As ResolveAppearanceContext)
       ' The context overloads pass context.UnresolvedProps as the flags, so whatever the role
       ' changes is written back into the context passed ByRef.
       ResolveAppearance(role, state, appData, context.UnresolvedProps)
   End Sub

   Friend Shared Sub ResolveAppearance(ByVal state As RoleState, ByRef appData As AppearanceData, ByRef context As ResolveAppearanceContext)
       ' Uses the role carried in the context instead of one passed in.
       ResolveAppearance(context.Role, state, appData, context.UnresolvedProps)
   End Sub

   ''' <summary>
   ''' False for a Nothing role, so callers need no separate Nothing check before asking.
   ''' </summary>
   Friend Shared Function HasAppearance(ByVal role As UIRole, ByVal state As RoleState) As Boolean
       Return Not role Is Nothing AndAlso role.HasAppearance(state)
   End Function

#End Region ' UIRole Utility Methods

#Region "Component Role Utility Methods"

''' <summary>
''' The only route this class uses to reach a ComponentRole: layout, then layout.Grid, then the
''' grid's ComponentRole, giving Nothing as soon as a link is missing.
''' </summary>
Friend Shared Function GetComponentRole(ByVal layout As UltraGridLayout) As AppStyling.ComponentRole
	If (Not layout Is Nothing) Then
		Dim grid As UltraGridBase = layout.Grid
		If (Not grid Is Nothing) Then
			Return grid.ComponentRole
		End If
	End If

	Return Nothing
End Function
#End Region ' Component Role Utility Methods

#Region "Role Utility Methods"

   ''' <summary>
   ''' Asks GetRolesHelper for definitions only, so the name list it builds stays Nothing.
   ''' </summary>
   Friend Shared Function GetRoleDefinitions( _
	ByVal matchComponent As StyleUtils.ComponentType) As UIRoleDefinition()
       Dim roleDefs As UIRoleDefinition()
       Dim roleNames As String()
       StyleUtils.GetRolesHelper(roleNames, roleDefs, matchComponent, False, True)
       Return roleDefs
   End Function
   ''' <summary>
   ''' Names only. They equal the Name given to each definition for the same component, since both
   ''' come from TranslateTableRoleName.
   ''' </summary>
   Friend Shared Function GetRoleNames( _
   ByVal matchComponent As StyleUtils.ComponentType) As String()
       Dim roleDefs As UIRoleDefinition()
       Dim roleNames As String()
       GetRolesHelper(roleNames, roleDefs, matchComponent, True, False)
       Return roleNames
   End Function

   ''' <summary>
   ''' Table names get "Grid" prepended unless they begin with "g-", which is stripped instead.
   ''' Examples: "Cell" becomes "GridCell", and "g-DropDownControlArea" becomes
   ''' "DropDownControlArea".
   ''' </summary>
   Private Shared Function TranslateTableRoleName(ByVal role As String) As String
       If role.StartsWith("g-") Then
           role = role.Remove(0, "g-".Length)
       Else
           role = "Grid" + role
       End If
       Return role
   End Function

   ''' <summary>
   ''' Builds a name array indexed by Role value: each row's Role integer picks the slot and its
   ''' translated name fills it. With 51 rows the array has 51 slots, and Role.GridCaption (43) gets
   ''' "GridCaption" from the table name "Caption". Out-of-range values are skipped, the first row
   ''' wins if two share a value, and a slot with no row stays Nothing.
   ''' </summary>
   Friend Shared Function GetSortedRoleNamesForCaching() As String()
	Dim names(ROLES.Length \ ROLES_STEP - 1) As String
	For index As Integer = 0 To ROLES.Length - 1 Step ROLES_STEP
		Dim role As Role = CType(ROLES(index), Role)
           Dim strRole As String = TranslateTableRoleName(CStr(ROLES(index + ROLES_ROLE_NAME)))
		Dim guiRole As Integer = CInt(role)

		If (guiRole >= 0 AndAlso guiRole < names.Length) AndAlso names(guiRole) Is Nothing Then
			names(guiRole) = strRole
		End If
	Next index
	Return names
End Function ' GetSortedRoleNamesForCaching

   ''' <summary>
   ''' Walks ROLES row by row, keeping rows whose component mask overlaps matchComponent. Each kept
   ''' row yields a translated role name and, when definitions are requested, a UIRoleDefinition.
   ''' The definition is built from that name, the translated base name, the OR of the row's states
   ''' and its supported properties. A list that was not requested stays Nothing, and so does its
   ''' out array.
   ''' </summary>
   Friend Shared Sub GetRolesHelper( _
       <System.Runtime.InteropServices.Out()> ByRef roleNames As String(), _
       <System.Runtime.InteropServices.Out()> ByRef roleDefs As UIRoleDefinition(), _
       ByVal matchComponent As ComponentType, _
       ByVal getRoleNames As Boolean, _
       ByVal getRoleDefs As Boolean)

       Dim listDefs As System.Collections.ArrayList = _
           CType(IIf(getRoleDefs, New ArrayList(), Nothing), ArrayList)
       Dim listNames As System.Collections.ArrayList = _
           CType(IIf(getRoleNames, New ArrayList(), Nothing), ArrayList)
       Dim index As Integer = 0

       While index < ROLES.Length
           Dim component As ComponentType = CType(ROLES(ROLES_ASSOCIATED_COMPONENTS + index), ComponentType)

           If (matchComponent And component) <> 0 Then
               Dim guiRole As Role = CType(ROLES(ROLES_ROLE_ENUM + index), Role)
               Dim role As String = TranslateTableRoleName(CStr(ROLES(ROLES_ROLE_NAME + index)))
               Dim baseRole As String = CStr(ROLES(ROLES_BASE_ROLE_NAME + index))
               Dim states As RoleState() = CType(ROLES(ROLES_STATES + index), RoleState())
               Dim props As SupportedRoleProperties = CType(ROLES(ROLES_SUPPORTED_PROPS + index), SupportedRoleProperties)
               ' Starts from the empty mask so the loop can OR each listed state in; a row listing
               ' the states 1 and 4 yields 5.
               Dim supportedStates As RoleState = CType(0, RoleState)          ' 12/17/04 - OBE 6774 - cast

               Dim i As Integer = 0
               While i < states.Length
                   supportedStates = supportedStates Or states(i)
                   i += 1
               End While

               ' Replace swaps every "g_" for "Grid", so "g_ColumnHeader" becomes
               ' "GridColumnHeader", the same text TranslateTableRoleName gives the ColumnHeader
               ' row. Base names without the prefix, such as "Base" or "Button", pass through
               ' unchanged.
               baseRole = baseRole.Replace("g_", "Grid")
               If listDefs IsNot Nothing Then
                   listDefs.Add(New UIRoleDefinition(role, baseRole, supportedStates, props))
               End If
               If listNames IsNot Nothing Then
                   listNames.Add(role)
               End If
           End If

           index += ROLES_STEP
       End While

       ' When a list was requested but no row matched, the result is an empty array rather than
       ' Nothing.
       roleDefs = If(listDefs IsNot Nothing, DirectCast(listDefs.ToArray(GetType(UIRoleDefinition)), UIRoleDefinition()), Nothing)
       roleNames = If(listNames IsNot Nothing, CType(listNames.ToArray(GetType(String)), String()), Nothing)
   End Sub

#End Region ' Role Utility Methods

#Region "ComponentType utility methods"

''' <summary>
''' Only single flags map to a name; combined values such as AllGrids (7) or All (15) fall through
''' to the ArgumentException.
''' </summary>
Friend Shared Function GetComponentRoleName(ByVal componentType As ComponentType) As String
	Select Case (componentType)
		Case ComponentType.Grid
			Return "UltraGrid"
		Case ComponentType.Combo
			Return "UltraCombo"
		Case ComponentType.DropDown
			Return "UltraDropDown"
		Case ComponentType.ColumnChooser
			Return "UltraGridColumnChooser"
	End Select

	Throw New ArgumentException("Unknown component type")
End Function

   ''' <summary>
   ''' Tests run in order and the first match wins, so ColumnChooserGrid is recognised before the
   ''' UltraGrid test. A Nothing grid or any other UltraGridBase type throws NotSupportedException.
   ''' </summary>
   Friend Shared Function GetComponentType(ByVal grid As UltraGridBase) As ComponentType
       If TypeOf grid Is ColumnChooserGrid Then
           Return ComponentType.ColumnChooser
       ElseIf TypeOf grid Is UltraGrid Then
           Return ComponentType.Grid
       ElseIf TypeOf grid Is UltraCombo Then
           Return ComponentType.Combo
       ElseIf TypeOf grid Is UltraDropDown Then
           Return ComponentType.DropDown
       End If

       Throw New NotSupportedException()
   End Function
#End Region ' ComponentType utility methods

#Region "GetHeaderRole"
   ''' <summary>
   ''' A column header maps to GroupByBoxColumnHeader when drawn as a group-by box button and to
   ''' ColumnHeader otherwise. Any header that is not a column, group or band header, including
   ''' Nothing, falls back to the generic Header role.
   ''' </summary>
   Friend Shared Function GetHeaderRole(ByVal header As HeaderBase, ByVal isGroupByBoxButton As Boolean) As Role
       If TypeOf header Is ColumnHeader Then
           Return CType(IIf(Not isGroupByBoxButton, Role.ColumnHeader, Role.GroupByBoxColumnHeader), Role)
       ElseIf TypeOf header Is GroupHeader Then
           Return Role.GroupHeader
       ElseIf TypeOf header Is BandHeader Then
           Return Role.BandHeader
       End If

       Return Role.Header
   End Function
#End Region ' GetHeaderRole

#Region "GetControlAreaRole"
   ''' <summary>
   ''' Anything that is not an UltraGrid, including a Nothing Grid, gets DropDownControlArea; the
   ''' layout itself must not be Nothing.
   ''' </summary>
   Friend Shared Function GetControlAreaRole(ByVal layout As UltraGridLayout) As Role
       If TypeOf layout.Grid IsNot UltraGrid Then
           Return Role.DropDownControlArea
       End If
       Return Role.GridControlArea
   End Function
#End Region ' GetControlAreaRole

#Region "ViewStyleToDisplayStyle"
   ''' <summary>
   ''' Lookup the correct display style for given view style.
   ''' </summary>
   ''' <param name="viewStyle">The requested view style</param>
   ''' <returns>The display style corresponding to the viewstyle</returns>
   Friend Shared Function ViewStyleToDisplayStyle(ByVal viewStyle As Infragistics.Win.AppStyling.ViewStyle) As EmbeddableElementDisplayStyle
       ' Maps ViewStyle integers to EmbeddableElementDisplayStyle integers by table: 2 to 1, 4 to
       ' 3, 3 to 2, 1 to 5, 5 to 4, 6 to 6. Any other input, 0 included, keeps the starting value
       ' 0.
       Dim style As EmbeddableElementDisplayStyle = CType(0, EmbeddableElementDisplayStyle)
       Select Case viewStyle
           Case CType(2, Infragistics.Win.AppStyling.ViewStyle)
               style = CType(1, EmbeddableElementDisplayStyle)
           Case CType(4, Infragistics.Win.AppStyling.ViewStyle)
               style = CType(3, EmbeddableElementDisplayStyle)
           Case CType(3, Infragistics.Win.AppStyling.ViewStyle)
               style = CType(2, EmbeddableElementDisplayStyle)
           Case CType(1, Infragistics.Win.AppStyling.ViewStyle)
               style = CType(5, EmbeddableElementDisplayStyle)
           Case CType(5, Infragistics.Win.AppStyling.ViewStyle)
               style = CType(4, EmbeddableElementDisplayStyle)
           Case CType(6, Infragistics.Win.AppStyling.ViewStyle)
               style = CType(6, EmbeddableElementDisplayStyle)
       End Select
       Return style
   End Function
#End Region ' ViewStyleToDisplayStyle

#Region "Private Variables"

''' <summary>
''' Members take implicit values from 0 (Header) to 50 (GroupByExpansionIndicator). These integers
''' are what GetRole sends to the component role and what GetSortedRoleNamesForCaching indexes by,
''' so inserting a member shifts every later value. Each member has exactly one ROLES row.
''' </summary>
Friend Enum Role
	'Grid roles
	Header
	ColumnHeader
	BandHeader
	GroupHeader
	Cell

	FilterOperator
	Row
	GroupByRow
	GroupByRowConnector
	''' <summary>
	''' FilterRowPrompt and TemplateAddRowPrompt list g_RowPrompt as their base in ROLES, so they
	''' build on this role's definition.
	''' </summary>
	RowPrompt
	FilterRowPrompt
	TemplateAddRowPrompt
	RowSelector
	RowSelectorHeader
	GridButton
	CellButton
	CellEditButton
	FilterClearButton

	' BR08882
	AddNewBox
	AddNewBoxPrompt
	AddNewBoxButton

	GroupByBox
	GroupByBoxColumnHeader
	GroupByBoxBandLabel
	GroupByBoxPrompt

	CardArea
	CardLabelArea
	CardCaption

	SpecialRowSeparator

	SummaryFooter
	SummaryFooterCaption
	SummaryValue

	' Renamed these to ScrollRegionSplitterBar and 
	' ScrollRegionSplitBox. Left the old values
	' the same for backwards compatiblity.
	ScrollRegionSplitterBar
	''' <summary>
	''' The Col and Row splitter bar and split box roles list g_ScrollRegionSplitterBar or
	''' g_ScrollRegionSplitBox as their base in ROLES, the general roles declared just before them.
	''' </summary>
	ColScrollRegionSplitterBar
	RowScrollRegionSplitterBar
	ScrollRegionSplitBox
	ColScrollRegionSplitBox
	RowScrollRegionSplitBox

	SplitterBarIntersection

	RowPreview

	''' <summary>
	''' The table name "ControlAreaBase" becomes "GridControlAreaBase". GridControlArea and
	''' DropDownControlArea both name it (as g_ControlAreaBase) as their base, which is why all
	''' three have rows covering different component masks.
	''' </summary>
	GridControlAreaBase
	GridControlArea
	DropDownControlArea
	GridCaption
	EmptyRowsArea

	PageHeader
	PageFooter

       ' BR29947 - DropDownEditor/Popup Support for UltraCombo
       UltraComboEditPortion

	ColumnChooserButton

	ExpansionIndicator
	GroupByExpansionIndicator
End Enum

' BR02892
' Changed string identifiers of UIRoles, so mapped the first element of this 
' string corresponding to each role below. 
' 
Private Shared ROLES As Object() = New Object() {
	Role.Header, "Header", "Header", New RoleState() {CType(1L, RoleState), CType(4L, RoleState), CType(34359738368L, RoleState)}, ComponentType.All, CType(1, SupportedRoleProperties),
	Role.ColumnHeader, "ColumnHeader", "g_Header", New RoleState() {CType(1L, RoleState), CType(4L, RoleState), CType(8192L, RoleState), CType(32768L, RoleState), CType(34359738368L, RoleState)}, ComponentType.All, CType(0, SupportedRoleProperties),
	Role.BandHeader, "BandHeader", "g_Header", New RoleState() {CType(1L, RoleState), CType(4L, RoleState), CType(34359738368L, RoleState)}, ComponentType.Grid Or ComponentType.ColumnChooser, CType(0, SupportedRoleProperties),
	Role.GroupHeader, "GroupHeader", "g_Header", New RoleState() {CType(1L, RoleState), CType(4L, RoleState), CType(8192L, RoleState), CType(34359738368L, RoleState)}, ComponentType.AllGrids, CType(0, SupportedRoleProperties),
	Role.Cell, "Cell", "Cell", New RoleState() {CType(1L, RoleState), CType(16L, RoleState), CType(32L, RoleState), CType(4L, RoleState), CType(2L, RoleState), CType(512L, RoleState), CType(1024L, RoleState), CType(2048L, RoleState), CType(8192L, RoleState), CType(16384L, RoleState), CType(256L, RoleState), CType(524288L, RoleState), CType(128L, RoleState), CType(32768L, RoleState), CType(4096L, RoleState), CType(131072L, RoleState), CType(65536L, RoleState), CType(1048576L, RoleState), CType(34359738368L, RoleState), CType(16777216L, RoleState)}, ComponentType.All, CType(1, SupportedRoleProperties),
	Role.FilterOperator, "FilterOperator", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.Row, "Row", "Row", New RoleState() {CType(1L, RoleState), CType(16L, RoleState), CType(4L, RoleState), CType(2L, RoleState), CType(524288L, RoleState), CType(64L, RoleState), CType(256L, RoleState), CType(1024L, RoleState), CType(2048L, RoleState), CType(512L, RoleState), CType(16384L, RoleState), CType(4096L, RoleState), CType(262144L, RoleState), CType(1048576L, RoleState), CType(34359738368L, RoleState)}, ComponentType.All, CType(1, SupportedRoleProperties),
	Role.GroupByRow, "GroupByRow", "Base", New RoleState() {CType(1L, RoleState), CType(2L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.GroupByRowConnector, "GroupByRowConnector", "Base", New RoleState() {CType(1L, RoleState), CType(2L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.RowPrompt, "RowPrompt", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.FilterRowPrompt, "FilterRowPrompt", "g_RowPrompt", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.TemplateAddRowPrompt, "TemplateAddRowPrompt", "g_RowPrompt", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.RowSelector, "RowSelector", "g_Header", New RoleState() {CType(1L, RoleState), CType(65536L, RoleState), CType(64L, RoleState), CType(16384L, RoleState), CType(512L, RoleState), CType(256L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.RowSelectorHeader, "RowSelectorHeader", "g_Header", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.GridButton, "Button", "Button", New RoleState() {CType(1L, RoleState)}, ComponentType.AllGrids, CType(2, SupportedRoleProperties),
	Role.CellButton, "CellButton", "g_Button", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(2, SupportedRoleProperties),
	Role.CellEditButton, "CellEditButton", "g_Button", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(2, SupportedRoleProperties),
	Role.FilterClearButton, "FilterClearButton", "g_Button", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(2, SupportedRoleProperties),
	Role.AddNewBox, "AddNewBox", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.AddNewBoxPrompt, "AddNewBoxPrompt", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.AddNewBoxButton, "AddNewBoxButton", "g_Button", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(2, SupportedRoleProperties),
	Role.GroupByBox, "GroupByBox", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.GroupByBoxColumnHeader, "GroupByBoxColumnHeader", "g_ColumnHeader", New RoleState() {CType(1L, RoleState), CType(8192L, RoleState), CType(32768L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.GroupByBoxBandLabel, "GroupByBoxBandLabel", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.GroupByBoxPrompt, "GroupByBoxPrompt", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.CardArea, "CardArea", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.CardLabelArea, "CardLabelArea", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.CardCaption, "CardCaption", "Base", New RoleState() {CType(1L, RoleState), CType(16L, RoleState), CType(2L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.SpecialRowSeparator, "SpecialRowSeparator", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.AllGrids, CType(1, SupportedRoleProperties),
	Role.SummaryFooter, "SummaryFooter", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.AllGrids, CType(1, SupportedRoleProperties),
	Role.SummaryFooterCaption, "SummaryFooterCaption", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.AllGrids, CType(1, SupportedRoleProperties),
	Role.SummaryValue, "SummaryValue", "Base", New RoleState() {CType(1L, RoleState), CType(2097152L, RoleState)}, ComponentType.AllGrids, CType(1, SupportedRoleProperties),
	Role.ScrollRegionSplitterBar, "ScrollRegionSplitterBar", "SplitterBar", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.ColScrollRegionSplitterBar, "ColScrollRegionSplitterBar", "g_ScrollRegionSplitterBar", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.RowScrollRegionSplitterBar, "RowScrollRegionSplitterBar", "g_ScrollRegionSplitterBar", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.ScrollRegionSplitBox, "ScrollRegionSplitBox", "SplitBox", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.ColScrollRegionSplitBox, "ColScrollRegionSplitBox", "g_ScrollRegionSplitBox", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.RowScrollRegionSplitBox, "RowScrollRegionSplitBox", "g_ScrollRegionSplitBox", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.SplitterBarIntersection, "SplitterBarIntersection", "SplitterBarIntersection", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(0, SupportedRoleProperties),
	Role.RowPreview, "RowPreview", "Base", New RoleState() {CType(1L, RoleState), CType(16L, RoleState), CType(2L, RoleState), CType(65536L, RoleState), CType(64L, RoleState), CType(1048576L, RoleState), CType(524288L, RoleState), CType(256L, RoleState), CType(16384L, RoleState), CType(512L, RoleState), CType(262144L, RoleState), CType(1024L, RoleState), CType(2048L, RoleState)}, ComponentType.AllGrids, CType(1, SupportedRoleProperties),
	Role.GridControlAreaBase, "ControlAreaBase", "ControlArea", New RoleState() {CType(1L, RoleState)}, ComponentType.All, CType(3, SupportedRoleProperties),
	Role.GridControlArea, "ControlArea", "g_ControlAreaBase", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid Or ComponentType.ColumnChooser, CType(3, SupportedRoleProperties),
	Role.DropDownControlArea, "g-DropDownControlArea", "g_ControlAreaBase", New RoleState() {CType(1L, RoleState)}, ComponentType.Combo Or ComponentType.DropDown, CType(3, SupportedRoleProperties),
	Role.GridCaption, "Caption", "g_Header", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.EmptyRowsArea, "EmptyRowsArea", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.AllGrids, CType(0, SupportedRoleProperties),
	Role.PageHeader, "PageHeader", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.PageFooter, "PageFooter", "Base", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.UltraComboEditPortion, "g-UltraComboEditPortion", "EditorControl", New RoleState() {CType(1L, RoleState), CType(32L, RoleState), CType(8388608L, RoleState), CType(16777216L, RoleState)}, ComponentType.Combo, CType(3, SupportedRoleProperties),
	Role.ColumnChooserButton, "ColumnChooserButton", "g_Button", New RoleState() {CType(1L, RoleState)}, ComponentType.Grid, CType(2, SupportedRoleProperties),
	Role.ExpansionIndicator, "ExpansionIndicator", "ExpansionIndicator", New RoleState() {CType(1L, RoleState), CType(4194304L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties),
	Role.GroupByExpansionIndicator, "GroupByExpansionIndicator", "ExpansionIndicator", New RoleState() {CType(1L, RoleState), CType(4194304L, RoleState)}, ComponentType.Grid, CType(1, SupportedRoleProperties)
}
#End Region ' Private Variables

End Class
