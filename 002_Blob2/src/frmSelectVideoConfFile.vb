''' <summary>
''' Chooses the camera's config file (*.con); strVideoConfFilePath holds the path after OK.
''' </summary>
Public Class frmSelectVideoConfFile

    Public strVideoConfFilePath As String = ""

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Me.OpenFileDialog1.Filter = "video config file(*.con)|*.con"
        If Me.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtVideoConfFilePath.Text = Me.OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.strVideoConfFilePath = Me.txtVideoConfFilePath.Text
    End Sub
End Class
