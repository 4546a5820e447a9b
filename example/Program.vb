''' <summary>
''' The host's part: fills a CalendarInfo with owners and selected dates, creates the three views
''' on it, and shows each view's grouping-properties wrapper in a PropertyGrid, one tab a view.
''' </summary>
Module Program

	<STAThread>
	Sub Main()
		Dim calendarInfo As New CalendarInfo()
		For Each name In {"Ann", "Bob", "Cy"}
			calendarInfo.Owners.Add(New Owner With {.Key = name, .Name = name})
		Next
		For offset = 0 To 4
			calendarInfo.SelectedDates.Add(Date.Today.AddDays(offset))
		Next
		Dim activeOwner = calendarInfo.Owners(0)

		Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
		AddTab(tabs, "Day view", New UltraDayViewAppointmentGroupingProperties(New UltraDayView With {.CalendarInfo = calendarInfo, .ActiveOwner = activeOwner}))
		AddTab(tabs, "Month view", New UltraMonthViewSingleBaseAppointmentGroupingProperties(New UltraMonthViewSingle With {.CalendarInfo = calendarInfo, .ActiveOwner = activeOwner}))
		AddTab(tabs, "Timeline view", New UltraTimelineViewAppointmentGroupingProperties(New UltraTimelineView With {.CalendarInfo = calendarInfo, .ActiveOwner = activeOwner}))

		Dim form As New Form With {.Text = "SolmeVo", .Width = 520, .Height = 700}
		form.Controls.Add(tabs)
		Application.Run(form)
	End Sub

	Private Sub AddTab(ByVal tabs As TabControl, ByVal title As String, ByVal wrapper As Object)
		Dim page As New TabPage(title)
		page.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = wrapper})
		tabs.TabPages.Add(page)
	End Sub

End Module
