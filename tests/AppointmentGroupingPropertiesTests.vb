''' <summary>
''' Each wrapper is used here as a PropertyGrid uses it: through TypeDescriptor's property
''' descriptors, their GetValue and SetValue, category and converter.
''' </summary>
Public Class AppointmentGroupingPropertiesTests

	''' <summary>
	''' Tests drive each view wrapper the way a PropertyGrid does: through TypeDescriptor
	''' descriptors, their GetValue, SetValue, Category and Converter. Descriptor and GridValue look
	''' a property up by name on any object, so one helper can read the same name from both a
	''' wrapper and its view. Edits go in through the wrapper and are read back from the view, or
	''' set on the view and read through the wrapper. The day-view tests work out expected counts
	''' from the fixture of three visible owners, one hidden owner and five days.
	''' </summary>
	Private Shared Function Descriptor(ByVal component As Object, ByVal name As String) As PropertyDescriptor
		Return TypeDescriptor.GetProperties(component)(name)
	End Function

	Private Shared Function GridValue(ByVal component As Object, ByVal name As String) As Object
		Return Descriptor(component, name).GetValue(component)
	End Function

	''' <summary>A day view on three visible owners and a hidden one, over five selected days.</summary>
	Private Shared Function NewDayView() As UltraDayView
		Dim view As New UltraDayView()
		For Each name In {"Ann", "Bob", "Cy", "Hidden"}
			' Only three owners are visible, so every count built on owners uses 3, not 4.
			view.CalendarInfo.Owners.Add(New Owner With {.Key = name, .Name = name, .Visible = name <> "Hidden"})
		Next
		For dayOfMonth = 1 To 5
			view.CalendarInfo.SelectedDates.Add(New Date(2026, 12, dayOfMonth))
		Next
		Return view
	End Function

	''' <summary>
	''' Sets every writable setting but ActiveOwner through the grid to a value other than the
	''' view's, and checks that the view's member of the same name holds it at once.
	''' </summary>
	Private Shared Sub AssertGridEditsReachView(ByVal wrapper As Object, ByVal view As Object)
		For Each grid As PropertyDescriptor In TypeDescriptor.GetProperties(wrapper)
			' ActiveOwner is left out because 7, an enum value or True cannot stand for an Owner,
			' and it gets its own test.
			If grid.IsReadOnly OrElse grid.Name = "ActiveOwner" Then Continue For
			' Integer settings get 7; enums get their last member, which differs from each view's
			' initial value (for example OwnersWithinDays against DaysWithinOwners, and False
			' against Default). Booleans get True.
			Dim value As Object = 7
			If grid.PropertyType.IsEnum Then value = [Enum].GetValues(grid.PropertyType).Cast(Of Object)().Last()
			If grid.PropertyType Is GetType(Boolean) Then value = True
			' Without this check, an edit that matched the view's current value would pass even if
			' nothing was forwarded.
			Assert.NotEqual(value, GridValue(view, grid.Name))
			grid.SetValue(wrapper, value)
			' The view is read by the grid property's name, so the wrapper's names must match the
			' view's own.
			Assert.Equal(value, GridValue(view, grid.Name))
			Assert.Equal(value, grid.GetValue(wrapper))
		Next
	End Sub

	<Fact>
	Public Sub DayViewSettingsEditedInTheGridReachTheView()
		Dim view = NewDayView()
		Dim wrapper As New UltraDayViewAppointmentGroupingProperties(view)
		AssertGridEditsReachView(wrapper, view)

		' Set on the view and read through the wrapper, which shows the wrapper reports the view's
		' current value rather than one copied at construction.
		view.GroupingStyle = DayViewGroupingStyle.NoGrouping
		Assert.Equal(DayViewGroupingStyle.NoGrouping, GridValue(wrapper, "GroupingStyle"))
	End Sub

	<Fact>
	Public Sub DayViewReadOnlyValuesFollowItsSettingsAndOwners()
		Dim wrapper As New UltraDayViewAppointmentGroupingProperties(NewDayView())
		For Each name In {"AllowColumnResizingResolved", "MaximumVisibleDaysResolved", "LogicalColumnCount", "InViewColumns", "InViewColumnCount", "InViewGroupCount", "ShowOwnerHeaderResolved"}
			Assert.True(Descriptor(wrapper, name).IsReadOnly, name)
		Next
		Assert.Equal(True, GridValue(wrapper, "AllowColumnResizingResolved"))
		Assert.Equal(0, GridValue(wrapper, "MaximumVisibleDaysResolved"))
		' Three visible owners times five days gives 15. The limit of 0 takes nothing away, so all
		' 15 are in view and grouped under 3 owners.
		Assert.Equal(15, GridValue(wrapper, "LogicalColumnCount"))
		Assert.Equal(15, GridValue(wrapper, "InViewColumnCount"))
		Assert.Equal(3, GridValue(wrapper, "InViewGroupCount"))
		Assert.Equal(True, GridValue(wrapper, "ShowOwnerHeaderResolved"))

		Descriptor(wrapper, "GroupingStyle").SetValue(wrapper, DayViewGroupingStyle.NoGrouping)
		' Under NoGrouping, ColumnOwners is a single Nothing, giving 1 × 5 = 5 columns. Take(14)
		' keeps all five, and the five distinct days become the groups.
		Assert.Equal(False, GridValue(wrapper, "AllowColumnResizingResolved"))
		Assert.Equal(14, GridValue(wrapper, "MaximumVisibleDaysResolved"))
		Assert.Equal(5, GridValue(wrapper, "LogicalColumnCount"))
		Assert.Equal(5, GridValue(wrapper, "InViewColumnCount"))
		Assert.Equal(5, GridValue(wrapper, "InViewGroupCount"))
		Assert.Equal(False, GridValue(wrapper, "ShowOwnerHeaderResolved"))
	End Sub

	<Fact>
	Public Sub ActiveOwnerIsSetAndUnfoldedForEachView()
		Dim dayView = NewDayView(), monthView As New UltraMonthViewSingle(), timelineView As New UltraTimelineView()
		' Index 1 is Bob. The same Owner instance is given to all three views, although the month
		' and timeline views hold CalendarInfos of their own.
		Dim owner = dayView.CalendarInfo.Owners(1)
		For Each pair In {Tuple.Create(Of Object, Object)(New UltraDayViewAppointmentGroupingProperties(dayView), dayView),
		                  Tuple.Create(Of Object, Object)(New UltraMonthViewSingleBaseAppointmentGroupingProperties(monthView), monthView),
		                  Tuple.Create(Of Object, Object)(New UltraTimelineViewAppointmentGroupingProperties(timelineView), timelineView)}
			Dim grid = Descriptor(pair.Item1, "ActiveOwner")
			Assert.Equal("AppointmentGrouping", grid.Category)
			grid.SetValue(pair.Item1, owner)
			Assert.Same(owner, pair.Item2.ActiveOwner)

			' The converter unfolds the Owner into its own properties, which is what lets the grid
			' show ActiveOwner as an expandable entry.
			Dim unfolded = grid.Converter.GetProperties(grid.GetValue(pair.Item1))
			Assert.True(grid.Converter.GetPropertiesSupported())
			Assert.Equal("Bob", unfolded("Name").GetValue(owner))
			Assert.Equal(True, unfolded("Visible").GetValue(owner))
		Next
	End Sub

	<Fact>
	Public Sub DayViewMiscSettingsStandApartFromTheGrouping()
		Dim wrapper As New UltraDayViewAppointmentGroupingProperties(NewDayView())
		For Each grid As PropertyDescriptor In TypeDescriptor.GetProperties(wrapper)
			Dim misc = grid.Name = "AutoAppointmentCreate" OrElse grid.Name = "TimeSlotDescriptorLabelStyle"
			Assert.Equal(If(misc, "Misc", "AppointmentGrouping"), grid.Category)
		Next
	End Sub

	<Fact>
	Public Sub MonthWrapperServesTheDerivedControl()
		Dim view As New UltraMonthViewSingle()
		Dim wrapper As New UltraMonthViewSingleBaseAppointmentGroupingProperties(view)
		AssertGridEditsReachView(wrapper, view)

		' The grid-edit pass left OwnerDisplayStyle at Separate and ShowOwnerHeader at False.
		' Default then resolves to True, and Merged forces False.
		Assert.Equal(False, GridValue(wrapper, "ShowOwnerHeaderResolved"))
		view.ShowOwnerHeader = DefaultableBoolean.Default
		Assert.Equal(True, GridValue(wrapper, "ShowOwnerHeaderResolved"))
		view.OwnerDisplayStyle = OwnerDisplayStyle.Merged
		Assert.Equal(False, GridValue(wrapper, "ShowOwnerHeaderResolved"))
	End Sub

	<Fact>
	Public Sub TimelineWrapperForwardsToTheView()
		Dim view As New UltraTimelineView()
		Dim wrapper As New UltraTimelineViewAppointmentGroupingProperties(view)
		AssertGridEditsReachView(wrapper, view)

		' As with the month view, the earlier pass left Separate with an explicit False.
		Assert.Equal(False, GridValue(wrapper, "OwnerHeadersVisibleResolved"))
		view.OwnerHeadersVisible = DefaultableBoolean.True
		Assert.Equal(True, GridValue(wrapper, "OwnerHeadersVisibleResolved"))
		view.OwnerGroupingStyle = TimelineViewOwnerGroupingStyle.Merged
		Assert.Equal(False, GridValue(wrapper, "OwnerHeadersVisibleResolved"))
	End Sub

	<Theory>
	<InlineData(DefaultableBoolean.True, DayViewGroupingStyle.NoGrouping, True, False)>
	<InlineData(DefaultableBoolean.False, DayViewGroupingStyle.OwnersWithinDays, False, False)>
	Public Sub DayViewResolvesAnExplicitSettingAsSet(ByVal setting As DefaultableBoolean, ByVal style As DayViewGroupingStyle, ByVal resizing As Boolean, ByVal header As Boolean)
		Dim view = NewDayView()
		view.AllowColumnResizing = setting
		view.ShowOwnerHeader = setting
		view.GroupingStyle = style
		Dim wrapper As New UltraDayViewAppointmentGroupingProperties(view)
		Assert.Equal(resizing, GridValue(wrapper, "AllowColumnResizingResolved"))
		Assert.Equal(header, GridValue(wrapper, "ShowOwnerHeaderResolved"))
	End Sub

	<Fact>
	Public Sub DayViewColumnsInViewFollowGroupingOrderAndLimits()
		Dim view = NewDayView()
		Dim wrapper As New UltraDayViewAppointmentGroupingProperties(view)
		Dim columns = DirectCast(GridValue(wrapper, "InViewColumns"), InViewColumnsCollection)
		' DaysWithinOwners keeps owners on the outside, so Ann's five days come before Bob's
		' first.
		Assert.Equal({"Ann", "Ann", "Ann", "Ann", "Ann", "Bob"}, columns.Take(6).Select(Function(column) column.Owner.Name))
		Assert.Equal({1, 2, 3, 4, 5, 1}, columns.Take(6).Select(Function(column) column.Day.Day))

		view.GroupingStyle = DayViewGroupingStyle.OwnersWithinDays
		columns = wrapper.InViewColumns
		' OwnersWithinDays swaps the nesting, so day 1 goes through Ann, Bob and Cy before day 2
		' starts. Its groups are the five distinct days.
		Assert.Equal({"Ann", "Bob", "Cy", "Ann"}, columns.Take(4).Select(Function(column) column.Owner.Name))
		Assert.Equal({1, 1, 1, 2}, columns.Take(4).Select(Function(column) column.Day.Day))
		Assert.Equal(5, wrapper.InViewGroupCount)

		view.MaximumVisibleDays = 2
		Assert.Equal(2, wrapper.MaximumVisibleDaysResolved)
		' Two days times three owners gives 6 in view, while LogicalColumnCount ignores the day
		' limit and stays at 15.
		Assert.Equal(6, wrapper.InViewColumnCount)
		Assert.Equal(15, wrapper.LogicalColumnCount)

		view.PreferredInViewColumnCount = 4
		Assert.Equal(4, wrapper.InViewColumnCount)
		' The first four columns are Ann, Bob and Cy on day 1 and Ann on day 2, which makes 2
		' days. Under DaysWithinOwners they become Ann on days 1 and 2 and Bob on days 1 and 2,
		' which makes 2 owners.
		Assert.Equal(2, wrapper.InViewGroupCount)
		view.GroupingStyle = DayViewGroupingStyle.DaysWithinOwners
		Assert.Equal(2, wrapper.InViewGroupCount)

		view.GroupingStyle = DayViewGroupingStyle.NoGrouping
		' NoGrouping gives ownerless columns over the two allowed days, so the cut to 4 leaves 2
		' columns and 2 groups.
		Assert.Null(wrapper.InViewColumns(0).Owner)
		Assert.Equal(2, wrapper.InViewGroupCount)
	End Sub

End Class
