Partial Class SectionDetails
    Inherits System.Windows.Forms.Form

End Class
