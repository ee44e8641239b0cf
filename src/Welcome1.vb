' Declares Welcome1, whose handler for the base class's Load event does nothing.
Option Strict On
Option Explicit On


Public Class Welcome1

    Private Sub Welcome1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
