''' <summary>
''' Plain background that tmrSveglia_Tick shows maximized on every screen behind frmAlarm.
''' </summary>
Public Class frmAlarmSfondo

End Class
