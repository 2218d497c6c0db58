Partial Class ADUserMang
    Inherits System.Windows.Forms.Form

    Friend WithEvents DBList As System.Windows.Forms.CheckedListBox
    Friend WithEvents DBLimitUserId As System.Windows.Forms.CheckBox
    Friend WithEvents DBLimitBranCode As System.Windows.Forms.CheckBox
    Friend WithEvents ReportLimitDays As System.Windows.Forms.TextBox
    Friend WithEvents editsalerate As System.Windows.Forms.CheckBox
    Friend WithEvents editsaledisc As System.Windows.Forms.CheckBox
End Class
