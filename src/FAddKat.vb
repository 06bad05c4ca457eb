''' <summary>
''' The dialog ucVer_Kat opens to add a cleaning category; OK closes it with DialogResult.OK.
''' </summary>
Public Class FAddKat
End Class
