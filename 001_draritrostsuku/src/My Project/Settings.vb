Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono writes a setting that was never assigned as an empty value, which the next start
        ''' cannot read back, so every value is assigned again before saving.
        ''' </summary>
        Public Overrides Sub Save()
            For Each prop As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(prop.Name) = Me(prop.Name)
            Next
            MyBase.Save()
        End Sub
    End Class
End Namespace
