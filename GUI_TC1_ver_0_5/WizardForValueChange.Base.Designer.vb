Partial Class WizardForValueChange
    Inherits System.Windows.Forms.Form

End Class
