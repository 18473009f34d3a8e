' Attaches a FormClosing handler to Form18 whose empty body neither cancels nor alters closing.
Imports CrystalDecisions.Shared
Imports adodb
Partial Public Class Form18
    Inherits System.Windows.Forms.Form

    Private Sub Form18_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
End Class
