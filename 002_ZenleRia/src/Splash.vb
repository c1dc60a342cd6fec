' Defines a splash form whose load event handler runs no statements.
Imports Microsoft.VisualBasic.Compatibility
Public Class Splash

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

        Catch ex As Exception

        End Try
    End Sub

End Class
