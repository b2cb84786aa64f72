' A plain stand-in for what the .NET Framework's settings provider does on Save, because Mono's provider
' writes every user-scoped setting that was not read in this run as an empty value (so the next run
' loses its default, e.g. Server and ProjectID come back empty). Before each Save, every user-scoped
' setting is given its own value again, so the provider writes each one's real value.
Imports System.Configuration

Namespace My

    Partial Friend NotInheritable Class MySettings

        Private Sub ReadAllBeforeSave(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As SettingsProperty In Me.Properties
                If p.Attributes.ContainsKey(GetType(UserScopedSettingAttribute)) Then Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class

End Namespace
