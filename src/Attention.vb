''' <summary>
''' Notes for the operator. The close button carries DialogResult.OK, so it closes the dialog.
''' </summary>
Public Class Attention

End Class
