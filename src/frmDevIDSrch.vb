''' <summary>
''' The electronic-ID search of the main menu per programmer device list, one grid each, with
''' the number of rows found. frmDevice_ID_Search shows it.
''' </summary>
Public Class frmDevIDSrch

End Class
