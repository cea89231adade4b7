' Stand-in for the browser: it only has to be in the install folder with a file version.
' It opens nothing.
Module Browser
    Sub Main()
    End Sub
End Module
