Namespace My

    'This class allows you to handle specific events on the settings class:
    ' Save: Mono's settings provider writes every user setting that has not been assigned in this
    '       run as an empty value, so a saved file would lose the defaults (server, database,
    '       user name). Assigning each such value to itself before saving writes it as it is.
    Partial Friend NotInheritable Class MySettings

        Public Overrides Sub Save()
            For Each value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                If Not value.IsDirty Then value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub

    End Class
End Namespace
