''' <summary>
''' Holder of the line control array of frmDefaultSettings (Line1); the form's one line is its
''' LineShape _Line1_0.
''' </summary>
Public Class LineShapeArray
    Inherits System.ComponentModel.Component
End Class
