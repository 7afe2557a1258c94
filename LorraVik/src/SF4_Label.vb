''' <summary>
''' A plain label for the forms' captions. It holds no value, so it takes no part in the focus and
''' validation rules of the other SF4 controls; constructors and disposal live in the designer half.
''' LorraVik.Controls.SF4_Label derives from it, so a field declared as this class can hold either.
''' </summary>
Public Class SF4_Label
    Inherits System.Windows.Forms.Label

End Class
