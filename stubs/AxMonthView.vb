' Stand-in for the MonthView ActiveX control, which needs COM and is not to be had here: it hands
' on to Windows Forms' MonthCalendar and raises DateClick when a user picks a date.
Namespace Global.AxMSComCtl2
    Public Class DMonthViewEvents_DateClickEvent
        Inherits EventArgs
    End Class

    Public Class AxMonthView
        Inherits MonthCalendar
        Implements ISupportInitialize

        Public Event DateClick(ByVal sender As Object, ByVal e As DMonthViewEvents_DateClickEvent)
        Public Property OcxState As AxHost.State

        Public Sub New()
            MaxSelectionCount = 1
        End Sub

        Public Property Value() As Date
            Get
                Return SelectionStart
            End Get
            Set(ByVal value As Date)
                SetDate(value)
            End Set
        End Property

        Public Shadows Property RightToLeft() As Boolean
            Get
                Return MyBase.RightToLeft = Windows.Forms.RightToLeft.Yes
            End Get
            Set(ByVal value As Boolean)
                MyBase.RightToLeft = If(value, Windows.Forms.RightToLeft.Yes, Windows.Forms.RightToLeft.No)
            End Set
        End Property

        Protected Overrides Sub OnDateSelected(ByVal e As DateRangeEventArgs)
            MyBase.OnDateSelected(e)
            RaiseEvent DateClick(Me, New DMonthViewEvents_DateClickEvent)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
