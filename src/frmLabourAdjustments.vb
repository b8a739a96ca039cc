''' <summary>
''' Controls and layout are declared in the designer half of this partial class.
''' </summary>
Public Class frmLabourAdjustments
    Private msModuleName As String = "frmLabourAdjustments"

End Class
