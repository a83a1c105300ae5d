''' <summary>
''' Declares the public class frmInCar, adding no members in this body.
''' </summary>
Public Class frmInCar

End Class
