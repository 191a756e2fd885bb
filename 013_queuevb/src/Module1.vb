' Fills a non-generic Queue with three names, shows the front one, then removes and prints them in
' insertion order.
Imports System.Collections

Module Module1
    Sub Main()
        Dim myQueue As New Queue
        myQueue.Enqueue("Bob")
        myQueue.Enqueue("Steve")
        myQueue.Enqueue("Scott")
        Dim key As String
        ' Peek leaves "Bob" in place, so the loop still dequeues him first.
        Console.Write("First element: " & myQueue.Peek())
        While myQueue.Count <> 0
            ' Dequeue returns Object, hence CStr.
            key = CStr(myQueue.Dequeue())
            Console.Write("The next victim of FIFO: " & key)
        End While
    End Sub
End Module
