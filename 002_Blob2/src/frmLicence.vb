''' <summary>
''' The licence dialog that frmMain_Load shows first: accepting returns Yes, declining No.
''' </summary>
Public Class frmLicence

End Class
