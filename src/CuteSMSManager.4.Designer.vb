Partial Class CuteSMSManager
    Inherits System.Windows.Forms.Form

End Class
