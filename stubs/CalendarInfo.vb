' Stand-in for the scheduling control library, which can't be had here: the shared types that
' the views and their host use. Nothing here draws.

''' <summary>Three-state setting whose Default is resolved by the control that holds it.</summary>
Public Enum DefaultableBoolean
	[Default]
	[True]
	[False]
End Enum

Namespace UltraWinSchedule

	''' <summary>
	''' Someone whose appointments a view shows. Visible is True unless set.
	''' </summary>
	Public Class Owner
		Public Property Key As String
		Public Property Name As String
		Public Property Visible As Boolean = True

		Public Overrides Function ToString() As String
			Return Me.Name
		End Function
	End Class

	''' <summary>
	''' Filled by the host with owners and selected dates, and handed to each view, which reads its
	''' owners and days from here.
	''' </summary>
	Public Class CalendarInfo
		Public ReadOnly Property Owners As New List(Of Owner)
		Public ReadOnly Property SelectedDates As New List(Of Date)
	End Class

	Public Enum DayViewGroupingStyle
		NoGrouping
		DaysWithinOwners
		OwnersWithinDays
	End Enum

	Public Enum DayViewColumnScrolling
		None
		ScrollBar
		ScrollButtons
	End Enum

	Public Enum TimeSlotDescriptorLabelStyle
		Always
		Never
	End Enum

	Public Enum OwnerDisplayStyle
		Merged
		Separate
	End Enum

	Public Enum OwnerNavigationStyle
		ScrollBar
		ScrollButtons
	End Enum

	Public Enum TimelineViewOwnerGroupingStyle
		Merged
		Separate
	End Enum

End Namespace
