''' <summary>
''' Opens and then closes a fixed file, writing any exception's message to the console.
''' </summary>
Module Module1

    Sub Main()

        Try
            ' FileMode.Open throws if the file is absent, sending control to Catch.
            Dim fs As New System.IO.FileStream("c:\lvs.txt", IO.FileMode.Open)
            fs.Close()

        Catch ex As System.Exception
            System.Console.Write("The error was " & ex.Message)
        End Try


    End Sub

End Module
