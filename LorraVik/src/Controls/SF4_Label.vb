Namespace Controls
''' <summary>
''' The caption label of the forms and panels. It adds nothing to LorraVik.SF4_Label, whose
''' subclass it is, so the designers may create this one for fields declared as the other.
''' </summary>
Public Class SF4_Label
    Inherits Global.LorraVik.SF4_Label

End Class
End Namespace
