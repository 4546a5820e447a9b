' Wraps an UltraMonthViewSingleBase so that its owner-related settings can be shown and edited as
' one object. Each property forwards its get and set directly to the control passed in. Nothing is
' cached, so values always match the control at the moment of access.
Imports Infragistics.Win.UltraWinSchedule
Imports System.ComponentModel

Public Class UltraMonthViewSingleBaseAppointmentGroupingProperties

#Region "Member Variables"
    ''' <summary>
    ''' Only the constructor sets this field. Every property dereferences it, so it must refer to a
    ''' control before any property is used.
    ''' </summary>
    Private ultraMonthViewSingleBase As UltraMonthViewSingleBase = Nothing
#End Region

#Region "Class Constructor"
    ''' <summary>
    ''' Nothing is accepted without complaint here. The NullReferenceException then appears on the
    ''' first property access instead.
    ''' </summary>
    Public Sub New(ByVal ultraMonthViewSingleBase As UltraMonthViewSingleBase)
        Me.ultraMonthViewSingleBase = ultraMonthViewSingleBase
    End Sub
#End Region

    ' Public properties...
#Region "Public Properties"

#Region "ActiveOwner"
    <Category("AppointmentGrouping"), TypeConverter(GetType(ExpandableObjectConverter)), Description("Gets/sets the owner that has the current focus.")> _
    Public Property ActiveOwner() As Owner
        Get
            Return Me.ultraMonthViewSingleBase.ActiveOwner
        End Get
        Set(ByVal Value As Owner)
            Me.ultraMonthViewSingleBase.ActiveOwner = Value
        End Set
    End Property
#End Region

#Region "MaximumOwnersInView"
    ''' <summary>
    ''' MaximumOwnersInView, OwnerNavigationStyle and ShowOwnerHeader all depend on
    ''' OwnerDisplayStyle. Values written while that style is Merged are still passed to the control
    ''' but, per their descriptions, do not apply in that mode.
    ''' </summary>
    <Category("AppointmentGrouping"), Description("Determines how many owners will be displayed simultaneously in the viewable area of the control. Note: Me property is not applicable when OwnerDisplayStyle = 'Merged'.")> _
    Public Property MaximumOwnersInView() As Integer
        Get
            Return Me.ultraMonthViewSingleBase.MaximumOwnersInView
        End Get
        Set(ByVal Value As Integer)
            Me.ultraMonthViewSingleBase.MaximumOwnersInView = Value
        End Set
    End Property
#End Region

#Region "OwnerDisplayStyle"
    <Category("AppointmentGrouping"), Description("Determines how owner appointments are displayed.")> _
    Public Property OwnerDisplayStyle() As OwnerDisplayStyle
        Get
            Return Me.ultraMonthViewSingleBase.OwnerDisplayStyle
        End Get
        Set(ByVal Value As OwnerDisplayStyle)
            Me.ultraMonthViewSingleBase.OwnerDisplayStyle = Value
        End Set
    End Property
#End Region

#Region "OwnerNavigationStyle"
    <Category("AppointmentGrouping"), Description("Determines what type of UI is presented to allow the user to navigate between owners. Note: Me property is not applicable when OwnerDisplayStyle = 'Merged'.")> _
    Public Property OwnerNavigationStyle() As OwnerNavigationStyle
        Get
            Return Me.ultraMonthViewSingleBase.OwnerNavigationStyle
        End Get
        Set(ByVal Value As OwnerNavigationStyle)
            Me.ultraMonthViewSingleBase.OwnerNavigationStyle = Value
        End Set
    End Property
#End Region

#Region "ShowOwnerHeader"
    <Category("AppointmentGrouping"), Description("Gets/sets whether headers are displayed for owners. Note: Me property is not applicable when OwnerDisplayStyle = 'Merged'.")> _
    Public Property ShowOwnerHeader() As Infragistics.Win.DefaultableBoolean
        Get
            Return Me.ultraMonthViewSingleBase.ShowOwnerHeader
        End Get
        Set(ByVal Value As Infragistics.Win.DefaultableBoolean)
            Me.ultraMonthViewSingleBase.ShowOwnerHeader = Value
        End Set
    End Property

    ''' <summary>
    ''' There is no setter. To change the outcome, set ShowOwnerHeader; the control resolves its
    ''' Default value into this Boolean.
    ''' </summary>
    <Category("AppointmentGrouping"), Description("Returns the resolved value of the ShowOwnerHeader property.")> _
    Public ReadOnly Property ShowOwnerHeaderResolved() As Boolean
        Get
            Return Me.ultraMonthViewSingleBase.ShowOwnerHeaderResolved
        End Get
    End Property
#End Region

#End Region

    ' Public methods...
    '  There are none...

End Class
