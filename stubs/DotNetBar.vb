' Stand-in for DevComponents.DotNetBar, a commercial control suite that no package registry
' serves: ButtonX is a plain Button that keeps the look settings the designers set.
Namespace DevComponents.DotNetBar

Public Enum eButtonColor
    BlueWithBackground
End Enum

Public Enum eDotNetBarStyle
    StyleManagerControlled
End Enum

Public Class ButtonX
    Inherits Button

    Public Property ColorTable As eButtonColor
    Public Property Style As eDotNetBarStyle
End Class

End Namespace
