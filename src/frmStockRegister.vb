' frmHome opens this page from a button that its designer keeps disabled; the page holds nothing yet.
Public Class frmStockRegister
    Inherits Form
End Class
