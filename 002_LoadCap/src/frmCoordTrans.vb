''' <summary>
''' Declares a class whose body here adds no fields, properties or methods.
''' </summary>
Public Class frmCoordTrans

End Class
