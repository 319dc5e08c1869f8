Imports System
Imports System.Diagnostics

''' <summary>
''' An About form whose link label, when clicked, opens a fixed web page in Internet Explorer in a
''' normal window.
''' </summary>
Public Class frmAbout
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim sInfo As New ProcessStartInfo
        sInfo.FileName = "IExplore.exe"
        sInfo.WindowStyle = ProcessWindowStyle.Normal
        sInfo.Arguments = "http://www.contoso.example/talviralive_index.php"
        ' The returned process is discarded, so the handler neither waits for the browser nor
        ' tracks it.
        Process.Start(sInfo)
    End Sub
End Class
