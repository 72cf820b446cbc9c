''' <summary>
''' Has no code of its own; the menu's Sobre item opens it as an MDI child.
''' </summary>
Public Class frmSobre
End Class
