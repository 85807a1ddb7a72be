' Hands each derived form to UITheme.Apply before its Load handlers run, except inside the
' designer.
Imports System.ComponentModel

Public Class ThemedForm
    Inherits Form
    Protected Overrides Sub OnLoad(e As EventArgs)
        If Not DesignMode AndAlso LicenseManager.UsageMode <> LicenseUsageMode.Designtime Then UITheme.Apply(Me)
        MyBase.OnLoad(e)
    End Sub
End Class
