Module Module1

    Sub Main()

        Dim count As Integer
        Dim i As Integer
        ' Initialize the variables.
        i = 0
        count = 0

        ' Test the While condition; if it is true, perform the
        ' loop. Otherwise exit the loop.

        While i < 50

            ' i runs 0, 4, 12, 28, 60, so this body runs four times and i leaves the loop at 60.
            count = count + 1

            ' Change the value of "i", so that eventually the While
            ' condition (i < 50) will be false and the loop will be
            ' exited.

            i = (i + 2) * 2

        End While

        Console.WriteLine("The While statement looped " & count & " times.")

        count = 0

        ' Starting from 60 and dropping by 2 per pass, i reaches 50 after five passes.
        While i > 50

            count = count + 1

            ' The Exit While statement exits the loop immediately when
            ' "i" equals 90.

            If i = 90 Then
                Exit While
            End If
            'Change the value of "i", so that eventually the While
            ' condition (i > 50) is exited.
            i = i - 2
        End While

        Console.WriteLine("The second While statement looped " & count & " times.")
    End Sub

End Module
