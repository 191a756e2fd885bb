''' <summary>
''' Prints a message chosen by matching the first command-line argument against fixed names, or says
''' when no argument was given.
''' </summary>
Module Module1

    Sub Main(ByVal CmdArgs() As String)
        ' Exiting here stops CmdArgs(0) below from throwing on an empty array; any arguments after
        ' the first are ignored.
        If CmdArgs.Length = 0 Then
            Console.WriteLine("You entered nothing")
            Exit Sub
        End If
        Select Case CmdArgs(0)
            Case "moe"
                Console.WriteLine("You entered Moe")
            Case "larry", "curly"
                Console.WriteLine("You entered Larry or Curly")
            Case Else
                Console.WriteLine("You entered " + CmdArgs(0).ToString)
        End Select
    End Sub

End Module
