Option Explicit On
Imports System.Windows.Forms

''' <summary>
''' Disclaimer shown at start when this copy has expired. It only informs the user.
''' </summary>
Public Class diaUpdate

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
End Class
