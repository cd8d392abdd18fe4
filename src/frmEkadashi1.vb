''' <summary>
''' This class has no code of its own. The form is only its designer layout.
''' </summary>
Public Class frmEkadashi1

End Class
