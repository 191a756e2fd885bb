''' <summary>
''' Computes arithmetic, comparison and short-circuit Boolean results into locals, each overwriting
''' the last unused, then branches on a comparison and writes two console lines.
''' </summary>
Module Module1

    Sub Main()
        Dim First As Integer = 50
        Dim Second As Integer = 25
        Dim Answer As Integer

        Answer = First + Second
        Answer = First - Second
        Answer = First * Second
        ' The / operator yields a Double that is converted back to Integer; 50 / 25 gives exactly
        ' 2.
        Answer = First / Second
        Answer = First Mod Second

        Dim myName As String = "Sam Porter"
        Dim boolMyValue As Boolean = True

        ' The first = assigns and the second compares, so this stores False.
        boolMyValue = 1 = 2
        boolMyValue = 3 > 5
        boolMyValue = 3 < 1
        boolMyValue = 3 >= 3
        boolMyValue = 2 <= 4
        boolMyValue = 3 <> 3

        ' AndAlso skips MyFunction because the left side is already False.
        boolMyValue = 0 <> 0 AndAlso MyFunction()
        boolMyValue = MyFunction()
        ' OrElse skips MyFunction because the left side is already True.
        boolMyValue = 1 <> 0 OrElse MyFunction()
        boolMyValue = MyFunction()

        ' With 50 and 25 this branch is taken, giving 2.
        If First > Second Then
            Answer = First / Second
        Else
            Answer = First * Second
        End If

        Console.WriteLine("Hello World")
        First = 3
        Second = 5
        Console.WriteLine("Hi")

        myName = "Mr. Dirk Nowitski , Esquire"
    End Sub

    Function MyFunction() As Boolean
        Return True
    End Function

End Module
