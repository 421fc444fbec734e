''' <summary>
''' Opens a Google sign-in page in the embedded browser, watches each title change for a success
''' code, stores it in AuthCode and closes with OK.
''' </summary>
Public Class frmLogin

    Private PRP_AuthCode As String = String.Empty

    Friend ReadOnly Property AuthCode As String
        Get
            Return PRP_AuthCode
        End Get
    End Property

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        webLogin.Navigate("https://accounts.google.com/o/oauth2/auth?client_id=YOUR_CLIENT_ID.apps.googleusercontent.com&redirect_uri=urn:ietf:wg:oauth:2.0:oob&response_type=code&scope=https://www.googleapis.com/auth/youtube.readonly")
    End Sub

    Private Sub webLogin_DocumentTitleChanged(sender As Object, e As EventArgs) Handles webLogin.DocumentTitleChanged
        ' 認証コード取得
        Dim strCode As String = webLogin.DocumentTitle

        ' Titles shorter than 14 characters cannot hold the 13-character prefix plus a code.
        If strCode.Length < 14 Then Return
        If strCode.Substring(0, 13) = "Success code=" Then
            ' The code is everything after the prefix: "Success code=4abc" gives "4abc".
            PRP_AuthCode = strCode.Substring(13)
            '認証コードが取り出せた場合
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub
End Class
