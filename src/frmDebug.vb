' Debug form with an empty Load handler; Option Explicit requires every variable to be declared.
Option Explicit On

Public Class frmDebug

    Private Sub frmDebug_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
