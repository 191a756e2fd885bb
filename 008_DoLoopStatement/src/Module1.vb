''' <summary>
''' Runs a bottom-tested Do loop once and prints its pass count.
''' </summary>
Module Module1
    Sub Main()
        Dim counter As Integer = 0
        Dim StopValue As Integer = 9
        Do
            counter = counter + 1
            StopValue = StopValue + 1
        Loop Until StopValue = 10
        Console.WriteLine("The DO UNTIL, check LAST looped: " & counter & " times.")
    End Sub

End Module
