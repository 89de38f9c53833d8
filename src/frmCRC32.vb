''' <summary>
''' Results of the CRC32 search (btnCRC_Chk on the main menu), one block per lookup file.
''' </summary>
Public Class frmCRC32

End Class
