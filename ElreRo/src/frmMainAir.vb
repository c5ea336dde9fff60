''' <summary>
''' No control opens this form yet; it stays an empty window.
''' </summary>
Public Class frmMainAir
    Inherits System.Windows.Forms.Form
End Class
