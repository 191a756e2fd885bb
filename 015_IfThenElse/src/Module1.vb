Module Module1

    ''' <summary>
    ''' Needs at least one argument; with none, CmdArgs(0) throws IndexOutOfRangeException.
    ''' </summary>
    Sub Main(ByVal CmdArgs() As String)
        If CmdArgs(0).ToString() = "moe" Then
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
