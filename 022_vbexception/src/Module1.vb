''' <summary>
''' Tries to create a fixed file, and nested handlers report failures: the inner Try sorts
''' exceptions by type and filter, and the outer Try catches the exception rethrown when the file
''' exists.
''' </summary>
Module Module1

    Sub Main()

        Try
            Try
                ' CreateNew throws IOException if the file already exists, so a second run takes
                ' the filtered handler.
                Dim outputStream As New System.IO.FileStream("c:\projects\vbexception\sample.txt", System.IO.FileMode.CreateNew)
                outputStream.Close()
            Catch notFoundEx As System.IO.FileNotFoundException
                System.Console.Write("Oops, wrong file")
            Catch ioEx As System.IO.IOException When System.IO.File.Exists("c:\projects\vbexception\sample.txt")
                System.Console.Write("The file already exists!" & vbCrLf)
                Throw New System.IO.IOException("That file already exists on the hard drive!" & vbCrLf)
            Catch generalEx As Exception
                System.Console.Write("The helplink was : " & generalEx.HelpLink & vbCrLf)
                System.Console.Write("The stacktrace was : " & generalEx.StackTrace & vbCrLf)
                System.Console.Write("The message was : " & generalEx.Message & vbCrLf)
            Finally
                ' This runs before a rethrown exception reaches the outer handler, so it prints
                ' first.
                System.Console.Write("That's all folks!!!" & vbCrLf)
            End Try

        Catch outerEx As Exception
            System.Console.Write("The exception that was thrown was: " & outerEx.Message & vbCrLf)
        End Try
    End Sub
End Module
