' Loads the saved DebugXML setting into the checkbox on opening and writes the checkbox back on
' closing.
Public Class frmDebugXML

    Private Sub frmDebugXML_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Settings.DebugXML = Me.chkDebugXML.Checked

    End Sub

    Private Sub frmDebugXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.chkDebugXML.Checked = Settings.DebugXML

    End Sub
End Class
