' frmHome opens this page from a button that its designer keeps disabled; the page holds nothing yet.
Public Class frmCashBook
    Inherits Form
End Class
