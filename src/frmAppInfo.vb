''' <summary>
''' About dialog showing the program's name and version.
''' </summary>
Public Class frmAppInfo

    Private Sub frmAppInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblAppInfo.Text = Application.ProductName & vbCrLf &
                          "Version " & Application.ProductVersion
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
