''' <summary>
''' A form that the exercise tests read the marks from, through its rtfText box.
''' </summary>
Public Class frmDocument
End Class
