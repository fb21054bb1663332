' Stand-in for the web browser that Memory_Box starts with Shell: it prints the address it is given.
Module Browser
    Sub Main(ByVal args As String())
        Console.WriteLine("Browser: " & String.Join(" ", args))
    End Sub
End Module
