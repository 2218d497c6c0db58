''' <summary>
''' Modal viewer for the HTML that the Print button builds; the caller sets WebBrowser1.DocumentText.
''' </summary>
Public Class ShowHTMLRpt
End Class
