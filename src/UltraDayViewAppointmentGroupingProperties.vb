' Exposes a selected set of an UltraDayView's column, owner-grouping and day-limit settings as
' properties of a separate object. Each getter and setter passes straight through to the control
' given to the constructor. Nothing is stored here, so every read reflects the control's current
' state and every write changes the control at once. The System.ComponentModel attributes give a
' property grid each member's category and description, and give object-valued members an
' expandable editor. The Resolved and InView members have no setter because they mirror values the
' control works out itself.
Imports Infragistics.Win.UltraWinSchedule
Imports System.ComponentModel

Public Class UltraDayViewAppointmentGroupingProperties

#Region "Member Variables"
	''' <summary>
	''' This field is the only state: the control that every property forwards to. It starts as
	''' Nothing and only the constructor assigns it, so an instance stays bound to one control for
	''' its lifetime.
	''' </summary>
	Private ultraDayView As UltraDayView = Nothing
#End Region

#Region "Class Constructor"
	''' <summary>
	''' No null check is made here. Passing Nothing succeeds, but the first property read or write
	''' then throws a NullReferenceException.
	''' </summary>
	Public Sub New(ByVal ultraDayView As UltraDayView)
		Me.ultraDayView = ultraDayView
	End Sub
#End Region

#Region "Public Properties"

#Region "ActiveOwner"
	''' <summary>
	''' ExpandableObjectConverter lets a property grid expand the returned Owner into its own
	''' properties instead of showing it as a single text value.
	''' </summary>
	<Category("AppointmentGrouping"), TypeConverter(GetType(ExpandableObjectConverter)), Description("Gets/sets the owner that has the current focus. This, along with the associated CalendarInfo's 'ActiveDay' property, will determine the active column.")> _
	Public Property ActiveOwner() As Owner
		Get
			Return Me.ultraDayView.ActiveOwner
		End Get
		Set(ByVal Value As Owner)
			Me.ultraDayView.ActiveOwner = Value
		End Set
	End Property
#End Region

#Region "AllowColumnResizing"
	<Category("AppointmentGrouping"), Description("Gets/sets whether columns that separate owners/days can be resized via the user interface.")> _
	Public Property AllowColumnResizing() As Infragistics.Win.DefaultableBoolean
		Get
			Return Me.ultraDayView.AllowColumnResizing
		End Get
		Set(ByVal Value As Infragistics.Win.DefaultableBoolean)
			Me.ultraDayView.AllowColumnResizing = Value
		End Set
	End Property

	''' <summary>
	''' There is no setter, so change AllowColumnResizing to affect this value. While that property
	''' is Default, the Boolean comes from the control's own resolution, which depends on
	''' GroupingStyle.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Returns true if columns can be resized via the user interface. If AllowColumnResizing is set to Default, Me property will return false if GroupingStyle is set to 'NoGrouping'.")> _
	Public ReadOnly Property AllowColumnResizingResolved() As Boolean
		Get
			Return Me.ultraDayView.AllowColumnResizingResolved
		End Get
	End Property
#End Region

#Region "ColumnScrolling"
	<Category("AppointmentGrouping"), Description("Gets/sets the type of user interface that is presented to the end user to scroll columns and groups into view.")> _
	Public Property ColumnScrolling() As DayViewColumnScrolling
		Get
			Return Me.ultraDayView.ColumnScrolling
		End Get
		Set(ByVal Value As DayViewColumnScrolling)
			Me.ultraDayView.ColumnScrolling = Value
		End Set
	End Property
#End Region

#Region "GroupingStyle"
	<Category("AppointmentGrouping"), Description("Gets/sets whether days are grouped within owners, owners are grouped within days, or appointments for all owners are mixed together.")> _
	Public Property GroupingStyle() As DayViewGroupingStyle
		Get
			Return Me.ultraDayView.GroupingStyle
		End Get
		Set(ByVal Value As DayViewGroupingStyle)
			Me.ultraDayView.GroupingStyle = Value
		End Set
	End Property
#End Region

#Region "InViewColumns"
	''' <summary>
	''' The collection is returned exactly as the control gives it. The converter lets a property
	''' grid expand it rather than show it as one line.
	''' </summary>
	<Category("AppointmentGrouping"), TypeConverter(GetType(ExpandableObjectConverter)), Description("Returns a collection of the columns that are currently being displayed by the control.")> _
	Public ReadOnly Property InViewColumns() As InViewColumnsCollection
		Get
			Return Me.ultraDayView.InViewColumns
		End Get
	End Property
#End Region

#Region "InViewColumnCount"
	<Category("AppointmentGrouping"), Description("Returns the number of columns that are currently in view")> _
	Public ReadOnly Property InViewColumnCount() As Integer
		Get
			Return Me.ultraDayView.InViewColumnCount
		End Get
	End Property
#End Region

#Region "InViewGroupCount"
	<Category("AppointmentGrouping"), Description("Returns the number of groups that are currently in view")> _
	Public ReadOnly Property InViewGroupCount() As Integer
		Get
			Return Me.ultraDayView.InViewGroupCount
		End Get
	End Property
#End Region

#Region "LogicalColumnCount"
	''' <summary>
	''' By the stated rule, 3 visible owners over 5 selected days give 15 logical columns. Under
	''' NoGrouping the owners count as 1, giving 5.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Returns the number of logical columns, which is equal to the number of visible owners (or 1 if the GroupingStyle property is set to ‘NoGrouping’), multiplied by the number of selected days.")> _
	Public ReadOnly Property LogicalColumnCount() As Integer
		Get
			Return Me.ultraDayView.LogicalColumnCount
		End Get
	End Property
#End Region

#Region "MaximumVisibleDays"
	''' <summary>
	''' A value of 0 has two meanings depending on GroupingStyle, so read MaximumVisibleDaysResolved
	''' for the limit that actually applies. For example, 0 resolves to a 14-day cap under
	''' NoGrouping.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Returns or sets the maximum number of visible days. If set to 0, a maximum of 14 days will be displayed when GroupingStyle is set to 'NoGrouping' (to preserve legacy behavior). Otherwise, no limit is imposed when Me property is set to 0.")> _
	Public Property MaximumVisibleDays() As Integer
		Get
			Return Me.ultraDayView.MaximumVisibleDays
		End Get
		Set(ByVal Value As Integer)
			Me.ultraDayView.MaximumVisibleDays = Value
		End Set
	End Property

	<Category("AppointmentGrouping"), Description("Returns the resolved value of the MaximumVisibleDays property.")> _
	Public ReadOnly Property MaximumVisibleDaysResolved() As Integer
		Get
			Return Me.ultraDayView.MaximumVisibleDaysResolved
		End Get
	End Property
#End Region

#Region "MinimumColumnWidth"
	<Category("AppointmentGrouping"), Description("Gets/sets the minimumn width (in pixels) of a column.")> _
	Public Property MinimumColumnWidth() As Integer
		Get
			Return Me.ultraDayView.MinimumColumnWidth
		End Get
		Set(ByVal Value As Integer)
			Me.ultraDayView.MinimumColumnWidth = Value
		End Set
	End Property
#End Region

#Region "PreferredColumnWidth"
	''' <summary>
	''' This setting is ignored while PreferredInViewColumnCount is above 0, so setting both leaves
	''' the count in charge. Both may be rewritten by the control as the user resizes, so a value
	''' written here can read back differently later.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Gets/sets the preferred width for columns in pixels. This property is ignored if the PreferredInViewColumnCount property is greater than 0. Note: if Me property is greater than 0 the value will get automatically adjusted as the user resizes columns.")> _
	Public Property PreferredColumnWidth() As Integer
		Get
			Return Me.ultraDayView.PreferredColumnWidth
		End Get
		Set(ByVal Value As Integer)
			Me.ultraDayView.PreferredColumnWidth = Value
		End Set
	End Property
#End Region

#Region "PreferredInViewColumnCount"
	''' <summary>
	''' When this is above 0 it takes precedence over PreferredColumnWidth. The control may adjust
	''' it after user resizing, so do not expect it to keep the value last written.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Gets/sets the preferred number of columns to display. Note: if Me property is greater than 0 the value will be automatically adjusted as the user resizes columns.")> _
	Public Property PreferredInViewColumnCount() As Integer
		Get
			Return Me.ultraDayView.PreferredInViewColumnCount
		End Get
		Set(ByVal Value As Integer)
			Me.ultraDayView.PreferredInViewColumnCount = Value
		End Set
	End Property
#End Region

#Region "PreferredInViewGroupCount"
	<Category("AppointmentGrouping"), Description("Gets/sets the preferred number of groups to display.")> _
	Public Property PreferredInViewGroupCount() As Integer
		Get
			Return Me.ultraDayView.PreferredInViewGroupCount
		End Get
		Set(ByVal Value As Integer)
			Me.ultraDayView.PreferredInViewGroupCount = Value
		End Set
	End Property
#End Region

#Region "ShowOwnerHeader"
	<Category("AppointmentGrouping"), Description("Gets/sets whether headers are displayed for the visible owners.")> _
	Public Property ShowOwnerHeader() As Infragistics.Win.DefaultableBoolean
		Get
			Return Me.ultraDayView.ShowOwnerHeader
		End Get
		Set(ByVal Value As Infragistics.Win.DefaultableBoolean)
			Me.ultraDayView.ShowOwnerHeader = Value
		End Set
	End Property

	''' <summary>
	''' This read-only counterpart of ShowOwnerHeader turns a Default setting into a plain Boolean
	''' decided by the control.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Returns the resolved value of the ShowOwnerHeader property.")> _
	Public ReadOnly Property ShowOwnerHeaderResolved() As Boolean
		Get
			Return Me.ultraDayView.ShowOwnerHeaderResolved
		End Get
	End Property
#End Region

#Region "AutoAppointmentCreate"
	''' <summary>
	''' This member is in the Misc category, so a property grid lists it apart from the
	''' AppointmentGrouping members even though it belongs to this class.
	''' </summary>
	<Category("Misc"), Description("Gets/sets whether a new Appointment is created and placed into edit mode when the user presses the Enter key.")> _
	Public Property AutoAppointmentCreate() As Boolean
		Get
			Return Me.ultraDayView.AutoAppointmentCreate
		End Get
		Set(ByVal Value As Boolean)
			Me.ultraDayView.AutoAppointmentCreate = Value
		End Set
	End Property
#End Region

#Region "TimeSlotDescriptorLabelStyle"
	''' <summary>
	''' This property also uses the Misc category and is forwarded unchanged to the control like the
	''' grouping members.
	''' </summary>
	<Category("Misc"), Description("Determines when TimeSlotDescriptorLabels are shown.")> _
	Public Property TimeSlotDescriptorLabelStyle() As TimeSlotDescriptorLabelStyle
		Get
			Return Me.ultraDayView.TimeSlotDescriptorLabelStyle
		End Get
		Set(ByVal Value As TimeSlotDescriptorLabelStyle)
			Me.ultraDayView.TimeSlotDescriptorLabelStyle = Value
		End Set
	End Property
#End Region

#End Region

End Class
