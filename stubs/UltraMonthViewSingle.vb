' Stand-in for the scheduling control library's month views, which can't be had here. They draw
' nothing; each setting is held, and ShowOwnerHeaderResolved is worked out from them.

Namespace UltraWinSchedule

	Public MustInherit Class UltraMonthViewSingleBase
		Inherits Control

		Public Property CalendarInfo As New CalendarInfo
		Public Property ActiveOwner As Owner
		Public Property MaximumOwnersInView As Integer
		Public Property OwnerDisplayStyle As OwnerDisplayStyle
		Public Property OwnerNavigationStyle As OwnerNavigationStyle
		Public Property ShowOwnerHeader As DefaultableBoolean

		''' <summary>False when OwnerDisplayStyle is Merged; otherwise as set, Default giving True.</summary>
		Public ReadOnly Property ShowOwnerHeaderResolved As Boolean
			Get
				Return Me.OwnerDisplayStyle <> OwnerDisplayStyle.Merged AndAlso Me.ShowOwnerHeader <> DefaultableBoolean.False
			End Get
		End Property
	End Class

	Public Class UltraMonthViewSingle
		Inherits UltraMonthViewSingleBase
	End Class

End Namespace
