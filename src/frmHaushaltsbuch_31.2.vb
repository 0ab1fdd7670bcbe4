Partial Public Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form

End Class
