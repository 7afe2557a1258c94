Partial Public Class ShopForm
    Inherits SF4BaseForm

End Class
