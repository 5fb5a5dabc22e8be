''' <summary>
''' Declares the public class frmScreens, whose body holds no members.
''' </summary>
Public Class frmScreens

End Class
