<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module SettingsAccess

    Friend Function DefaultSettings() As Global.synoTro.Settings
        Return Global.synoTro.Settings.Default
    End Function
End Module
