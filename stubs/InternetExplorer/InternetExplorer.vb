' STAND-IN for Internet Explorer's automation object, which has no COM here: CreateObject("InternetExplorer.Application")
' finds this class by its ProgId in the dlls of the program's folder. It opens no window; Navigate writes the URL to
' standard output.
<System.Runtime.InteropServices.ProgId("InternetExplorer.Application")>
Public Class InternetExplorer
    Public Property Visible As Boolean

    Public Sub Navigate(url As String)
        Console.WriteLine(url)
    End Sub
End Class
