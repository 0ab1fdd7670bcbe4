Partial Public Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form

#Region " windows Form Designer generated Code "

#End Region
End Class
