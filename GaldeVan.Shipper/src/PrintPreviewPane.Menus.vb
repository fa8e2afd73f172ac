' The handler that the pane's constructor attaches to its toolbar manager.
Partial Class PrintPreviewPane

    ''' <summary>
    ''' When the mouse comes to the pane's tools, the commands that need a page (Print, Print
    ''' Preview, View Source) are enabled only while the browser holds one that can be printed.
    ''' </summary>
    Private Sub BrowserMenus_MouseEnterElement(ByVal sender As Object, ByVal e As EventArgs)
        Dim enabled As Boolean = browser.IsPrintEnabled()
        For Each key As String In New String() {"Print", "Print Preview", "View Source"}
            If BrowserMenus.Tools.Exists(key) Then
                BrowserMenus.Tools(key).SharedProps.Enabled = enabled
            End If
        Next
    End Sub

End Class
