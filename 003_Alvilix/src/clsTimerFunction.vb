Imports Alvilix.garlador

' Provides Basic Timing Mechanism to insert into routines.
' Traces start and end times.
Public Class clsTimerFunction

	''' <summary>
	''' Both times come from Now(), the local wall clock, so a clock change between the two
	''' calls shifts the result.
	''' </summary>
	Private dStart As Date
	Private dStop As Date

	' ***********************************************************************************************
	' Name:        StartTime
	' Description: This function stores a start time for elapsed time measurement.
	' ***********************************************************************************************
	Public Sub StartTime()

		' Capture start time of method
		dStart = Now()
	End Sub

	' ***********************************************************************************************
	' Name:        StopTime
	' Description: This function takes the end time for elapsed time measurement.  displays the total elapsed time.
	' ***********************************************************************************************
	Public Function StopTime(ByVal sStatusText As String) As Long

		Dim lElapsed As Long
		Dim sStatus As String

		' Capture end time of method
		dStop = Now()

		' Compute elapsed time and display to user
		lElapsed = DateDiff("s", dStart, dStop)
		' DateDiff with "s" counts second boundaries crossed: 10:00:00.9 to 10:00:01.1 gives
		' 1. Without a prior StartTime, dStart is Date.MinValue.
		sStatus = lElapsed.ToString() & " " & ResourceMessages.ClsTmr_StpTime_TrcInf() & ": " & sStatusText
		Tracing.TraceInformation(Me, sStatus)
		' The same text goes to the trace log and the status bar.
		Connection.Init.OfficeUI.Status(sStatus)

		StopTime = lElapsed
	End Function

End Class
