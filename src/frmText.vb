''' <summary>
''' Shows a long text in one multi-line box for reading or editing.
''' </summary>
Public Class frmText
    Public g_Text As String

    Private Sub frmText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtText.Text = g_Text
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        g_Text = txtText.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
