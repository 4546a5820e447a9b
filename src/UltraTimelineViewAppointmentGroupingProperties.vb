' Applies the same pass-through pattern to an UltraTimelineView. Each property reads or writes the
' control's property of the same name, and the attributes only group and describe it for a
' property grid.
Imports Infragistics.Win.UltraWinSchedule
Imports System.ComponentModel

Public Class UltraTimelineViewAppointmentGroupingProperties

#Region "Member Variables"
	''' <summary>
	''' The constructor binds this field to one control. No property checks it for Nothing before
	''' forwarding.
	''' </summary>
	Private ultraTimelineView As UltraTimelineView = Nothing
#End Region

#Region "Class Constructor"
	Public Sub New(ByVal ultraTimelineView As UltraTimelineView)
		Me.ultraTimelineView = ultraTimelineView
	End Sub
#End Region

#Region "Public Properties"

#Region "ActiveOwner"
	<Category("AppointmentGrouping"), TypeConverter(GetType(ExpandableObjectConverter)), Description("Gets/sets the owner that has the current focus.")> _
	Public Property ActiveOwner() As Owner
		Get
			Return Me.ultraTimelineView.ActiveOwner
		End Get
		Set(ByVal Value As Owner)
			Me.ultraTimelineView.ActiveOwner = Value
		End Set
	End Property
#End Region

#Region "MaximumOwnersInView"
	<Category("AppointmentGrouping"), Description("Determines how many owners will be displayed simultaneously in the viewable area of the control. Note: this property is not applicable when OwnerDisplayStyle = 'Merged'.")> _
	Public Property MaximumOwnersInView() As Integer
		Get
			Return Me.ultraTimelineView.MaximumOwnersInView
		End Get
		Set(ByVal Value As Integer)
			Me.ultraTimelineView.MaximumOwnersInView = Value
		End Set
	End Property
#End Region

#Region "OwnerGroupingStyle"
	''' <summary>
	''' This property is typed as TimelineViewOwnerGroupingStyle, unlike the month view wrapper's
	''' OwnerDisplayStyle, so values cannot be copied between the two classes.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Determines how owner appointments are displayed.")> _
	Public Property OwnerGroupingStyle() As TimelineViewOwnerGroupingStyle
		Get
			Return Me.ultraTimelineView.OwnerGroupingStyle
		End Get
		Set(ByVal Value As TimelineViewOwnerGroupingStyle)
			Me.ultraTimelineView.OwnerGroupingStyle = Value
		End Set
	End Property
#End Region

#Region "OwnerHeadersVisible"
	<Category("AppointmentGrouping"), Description("Gets/sets whether headers are displayed for owners. Note: this property is not applicable when OwnerDisplayStyle = 'Merged'.")> _
	Public Property OwnerHeadersVisible() As Infragistics.Win.DefaultableBoolean
		Get
			Return Me.ultraTimelineView.OwnerHeadersVisible
		End Get
		Set(ByVal Value As Infragistics.Win.DefaultableBoolean)
			Me.ultraTimelineView.OwnerHeadersVisible = Value
		End Set
	End Property

	''' <summary>
	''' This read-only property reflects what the control decides when OwnerHeadersVisible is
	''' Default, so it can differ from that property's raw value.
	''' </summary>
	<Category("AppointmentGrouping"), Description("Returns the resolved value of the OwnerHeadersVisible property.")> _
	Public ReadOnly Property OwnerHeadersVisibleResolved() As Boolean
		Get
			Return Me.ultraTimelineView.OwnerHeadersVisibleResolved
		End Get
	End Property
#End Region

#End Region

End Class
