' Stand-in for the scheduling control library's timeline view, which can't be had here. It draws
' nothing; each setting is held, and OwnerHeadersVisibleResolved is worked out from them.

Namespace UltraWinSchedule

	Public Class UltraTimelineView
		Inherits Control

		Public Property CalendarInfo As New CalendarInfo
		Public Property ActiveOwner As Owner
		Public Property MaximumOwnersInView As Integer
		Public Property OwnerGroupingStyle As TimelineViewOwnerGroupingStyle
		Public Property OwnerHeadersVisible As DefaultableBoolean

		''' <summary>False when OwnerGroupingStyle is Merged; otherwise as set, Default giving True.</summary>
		Public ReadOnly Property OwnerHeadersVisibleResolved As Boolean
			Get
				Return Me.OwnerGroupingStyle <> TimelineViewOwnerGroupingStyle.Merged AndAlso Me.OwnerHeadersVisible <> DefaultableBoolean.False
			End Get
		End Property
	End Class

End Namespace
