' Lays out one month of day cells on a weekly grid, with columns running Monday to Sunday and one
' row per week. MonthYear packs a year and a month into one integer. Load draws the stored month,
' and DrawMonthCalendar can be called again with another value, which it stores before rebuilding
' the day array.
Imports System.ComponentModel

Public Class UCDaysInMonthSelector
    Private MyDaysArray As DayMonthArray = New DayMonthArray(Me)
    Private DistancColumn As Short = 70
    Private DistancRow As Short = 20
    Private provider As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
    ''' <summary>
    ''' Stored as year*12+month, e.g. March 2024 is 24291; it starts at the current month.
    ''' </summary>
    Private mvarMonthYear As Integer = DateAndTime.Year(Now) * 12 + DateAndTime.Month(Now)

    Public ReadOnly Property DaysArray() As DayMonthArray
        Get
            DaysArray = MyDaysArray
        End Get
    End Property

    Public Property MonthYear() As Integer
        Get
            MonthYear = mvarMonthYear
        End Get
        Set(ByVal value As Integer)
            mvarMonthYear = value
        End Set
    End Property

    Private Sub UCDaysInMonthSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DrawMonthCalendar(MonthYear)
    End Sub

    Public Sub DrawMonthCalendar(ByVal tmpMonthYear As Integer)
        Dim WeekDayNumber As Short
        Dim StartDay As Short
        Dim WeekRow As Short
        Dim intYear As Long
        Dim intMonth As Short
        Dim LastDayMonth As Short
        Dim Count As Short
        mvarMonthYear = tmpMonthYear
        MyDaysArray.Delete()
        ' Subtracting 1 keeps December in its own year: 24300 (Dec 2024) gives Fix(24299/12)=2024
        ' and month 12, while 24291 gives 2024 and 3.
        intYear = Fix((tmpMonthYear - 1) / 12)
        intMonth = tmpMonthYear - intYear * 12

        StartDay = 1
        LastDayMonth = LastDayOfMonth(intMonth, intYear)
        WeekRow = 1
        WeekDayNumber = DateTime.ParseExact(intMonth & "/1/" & intYear, "M/d/yyyy", provider).DayOfWeek
        ' DayOfWeek counts Sunday as 0; moving it to 7 makes Monday column 1 and Sunday column 7.
        If WeekDayNumber = 0 Then WeekDayNumber = 7
        For Count = 1 To LastDayMonth
            MyDaysArray.AddNewDay()
            ' The column comes from the weekday and the row from the week count, e.g. a Wednesday
            ' in the second row sits at Left 8+2*Width, Top 14+Height.
            MyDaysArray(Count - 1).Left = 8 + (WeekDayNumber - 1) * MyDaysArray(Count - 1).Width
            MyDaysArray(Count - 1).Top = 14 + (WeekRow - 1) * MyDaysArray(Count - 1).Height

            MyDaysArray(Count - 1).Day = DateTime.ParseExact(intMonth & "/" & Count & "/" & intYear, "M/d/yyyy", provider)
            ' Saturday and Sunday start unselected, and Monday to Friday start selected.
            If WeekDayNumber > 5 Then
                MyDaysArray(Count - 1).Selected = False
            Else
                MyDaysArray(Count - 1).Selected = True
            End If
            If WeekDayNumber = 7 Then
                WeekDayNumber = 1
                WeekRow += 1
            Else
                WeekDayNumber += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Goes to the first of the next month and steps back a day, e.g. February 2024 gives 29.
    ''' </summary>
    Private Function LastDayOfMonth(ByVal strMonth As String, ByVal intYear As Integer) As Integer
        Dim d As Date
        d = DateTime.ParseExact(strMonth & "/1/" & intYear, "M/d/yyyy", provider)
        d = DateAdd("m", 1, d)
        d = DateAdd("d", -1, d)
        LastDayOfMonth = d.Day
    End Function

End Class
