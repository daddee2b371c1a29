Partial Public Class frmHaushaltsbuch_40
    Inherits System.Windows.Forms.Form


End Class
