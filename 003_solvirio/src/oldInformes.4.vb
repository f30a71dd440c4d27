Partial Public Class oldInformes
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate

End Class
