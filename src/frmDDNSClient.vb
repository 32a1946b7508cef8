Imports System.IO
Imports System.Net
''' <summary>
''' Windows form that saves the entered username and password to a per-user file, username first and
''' encrypted password second, and on connect opens a POST request to a fixed address.
''' </summary>
Public Class frmDDNSClient

  Private Sub gbServer_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub frmDDNSClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub

  Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
    Dim wrGETURL As WebRequest
    Dim requestStream As Stream

    wrGETURL = WebRequest.Create("http://www.bravevik.com")
    wrGETURL.Method = "POST"


    ' GetRequestStream works only once Method names a verb that carries a body, so setting POST
    ' must come first.
    requestStream = wrGETURL.GetRequestStream()
  End Sub

  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
    Dim strAppDir As String
    Dim strFileDir As String
    Dim strFile As String

    strAppDir = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    strFileDir = strAppDir & "\BraveVik"

    Dim diDir As New IO.DirectoryInfo(strFileDir)

    If diDir.Exists = False Then
      diDir.Create()
    End If

    strFile = strFileDir & "\config.dat"

    Dim objFile As New IO.FileInfo(strFile)
    Dim SWfile As IO.StreamWriter

    Try
      ' CreateText empties any existing file, so each save replaces the earlier credentials.
      SWfile = objFile.CreateText()

      SWfile.WriteLine(txtUsername.Text.Trim)
      ' CurrentUser scope lets only the same Windows account decrypt the password, and Base64
      ' keeps the encrypted bytes on one text line.
      SWfile.WriteLine(Convert.ToBase64String(ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(txtPassword.Text.Trim), Nothing, DataProtectionScope.CurrentUser)))
      SWfile.Close()

      MessageBox.Show("Save Successfully")
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

End Class
