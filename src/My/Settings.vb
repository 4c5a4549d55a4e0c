Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider saves each value that was not changed as an empty one, which the
        ' next start would read in place of the defaults (the interval indexes among them); marking
        ' every value changed before the save keeps them.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each Value As System.Configuration.SettingsPropertyValue In PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
