Module Module1

    ''' <summary>
    ''' Answers the first argument; with none, says that nothing was entered.
    ''' </summary>
    Sub Main(ByVal CmdArgs() As String)
        If CmdArgs.Length = 0 Then
            System.Console.WriteLine("Nothing was entered.")
        ElseIf CmdArgs(0).ToString() = "moe" Then
            System.Console.WriteLine("Moe was entered.")
        ElseIf CmdArgs(0).ToString() = "larry" Then
            System.Console.WriteLine("Larry was entered.")
        ElseIf CmdArgs(0).ToString() = "shemp" Then
            System.Console.WriteLine("Shemp was entered.")
        Else
            ' Matching is case-sensitive, so "Moe" also lands here.
            System.Console.WriteLine("Must be Curly.")
        End If
    End Sub

End Module
