' Stand-in for the scheduling control library's day view, which can't be had here. It draws
' nothing and scrolls nothing: it holds its settings and works out the read-only values from them
' and from its CalendarInfo.

Namespace UltraWinSchedule

	Public Class UltraDayView
		Inherits Control

		Public Property CalendarInfo As New CalendarInfo
		Public Property ActiveOwner As Owner
		Public Property AllowColumnResizing As DefaultableBoolean
		Public Property ColumnScrolling As DayViewColumnScrolling
		Public Property GroupingStyle As DayViewGroupingStyle = DayViewGroupingStyle.DaysWithinOwners
		Public Property MaximumVisibleDays As Integer
		Public Property MinimumColumnWidth As Integer
		Public Property PreferredColumnWidth As Integer
		Public Property PreferredInViewColumnCount As Integer
		Public Property PreferredInViewGroupCount As Integer
		Public Property ShowOwnerHeader As DefaultableBoolean
		Public Property AutoAppointmentCreate As Boolean
		Public Property TimeSlotDescriptorLabelStyle As TimeSlotDescriptorLabelStyle

		''' <summary>Default gives False under NoGrouping, True otherwise.</summary>
		Public ReadOnly Property AllowColumnResizingResolved As Boolean
			Get
				If Me.AllowColumnResizing = DefaultableBoolean.Default Then Return Me.GroupingStyle <> DayViewGroupingStyle.NoGrouping
				Return Me.AllowColumnResizing = DefaultableBoolean.True
			End Get
		End Property

		''' <summary>The set value when above 0; else 14 under NoGrouping, and 0 (no limit) otherwise.</summary>
		Public ReadOnly Property MaximumVisibleDaysResolved As Integer
			Get
				If Me.MaximumVisibleDays > 0 Then Return Me.MaximumVisibleDays
				Return If(Me.GroupingStyle = DayViewGroupingStyle.NoGrouping, 14, 0)
			End Get
		End Property

		''' <summary>False under NoGrouping; otherwise as set, Default giving True.</summary>
		Public ReadOnly Property ShowOwnerHeaderResolved As Boolean
			Get
				Return Me.GroupingStyle <> DayViewGroupingStyle.NoGrouping AndAlso Me.ShowOwnerHeader <> DefaultableBoolean.False
			End Get
		End Property

		''' <summary>The owners that get columns: the visible ones, or a single Nothing under NoGrouping.</summary>
		Private Function ColumnOwners() As List(Of Owner)
			If Me.GroupingStyle = DayViewGroupingStyle.NoGrouping Then Return New List(Of Owner) From {Nothing}
			Return Me.CalendarInfo.Owners.Where(Function(owner) owner.Visible).ToList()
		End Function

		Public ReadOnly Property LogicalColumnCount As Integer
			Get
				Return Me.ColumnOwners().Count * Me.CalendarInfo.SelectedDates.Count
			End Get
		End Property

		''' <summary>
		''' The logical columns in grouping order, over at most MaximumVisibleDaysResolved days where
		''' that is above 0, cut to PreferredInViewColumnCount where that is above 0.
		''' </summary>
		Public ReadOnly Property InViewColumns As InViewColumnsCollection
			Get
				Dim days As IEnumerable(Of Date) = Me.CalendarInfo.SelectedDates
				If Me.MaximumVisibleDaysResolved > 0 Then days = days.Take(Me.MaximumVisibleDaysResolved)
				Dim owners = Me.ColumnOwners()
				Dim columns As IEnumerable(Of DayViewColumn)
				If Me.GroupingStyle = DayViewGroupingStyle.OwnersWithinDays Then
					columns = From day In days From owner In owners Select New DayViewColumn(owner, day)
				Else
					columns = From owner In owners From day In days Select New DayViewColumn(owner, day)
				End If
				If Me.PreferredInViewColumnCount > 0 Then columns = columns.Take(Me.PreferredInViewColumnCount)
				Return New InViewColumnsCollection(columns.ToList())
			End Get
		End Property

		Public ReadOnly Property InViewColumnCount As Integer
			Get
				Return Me.InViewColumns.Count
			End Get
		End Property

		''' <summary>The distinct owners in view when days are grouped within owners, the distinct days otherwise.</summary>
		Public ReadOnly Property InViewGroupCount As Integer
			Get
				Dim columns = Me.InViewColumns
				If Me.GroupingStyle = DayViewGroupingStyle.DaysWithinOwners Then Return columns.Select(Function(column) column.Owner).Distinct().Count()
				Return columns.Select(Function(column) column.Day).Distinct().Count()
			End Get
		End Property

	End Class

	''' <summary>One column of the day view: an owner and a day, or a day alone (Owner Nothing) under NoGrouping.</summary>
	Public Class DayViewColumn
		Public Sub New(ByVal owner As Owner, ByVal day As Date)
			Me.Owner = owner
			Me.Day = day
		End Sub

		Public ReadOnly Property Owner As Owner
		Public ReadOnly Property Day As Date
	End Class

	Public Class InViewColumnsCollection
		Inherits ReadOnlyCollection(Of DayViewColumn)

		Public Sub New(ByVal columns As IList(Of DayViewColumn))
			MyBase.New(columns)
		End Sub
	End Class

End Namespace
