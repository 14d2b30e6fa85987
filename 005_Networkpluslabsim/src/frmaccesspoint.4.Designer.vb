Partial Class frmaccesspoint
    Inherits System.Windows.Forms.Form

End Class
