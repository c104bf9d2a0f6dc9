Partial Class PreferencesForm
    Inherits BaseForm

End Class
