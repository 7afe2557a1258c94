' Declares a button type that adds nothing to DotNetBar's ButtonX.
Imports LorraVik.Classes

Friend Class SF4_Button
    Inherits DevComponents.DotNetBar.ButtonX

End Class
