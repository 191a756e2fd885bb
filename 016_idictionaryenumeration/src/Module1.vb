Imports System.Collections

Module Module1

    Sub Main()
        ' Declared As Object, so Key, Value and Current resolve late, at run time.
        Dim obj As Object
        Dim strKey As String
        Dim de As DictionaryEntry
        Dim ht As New Hashtable()

        ' Add throws on a duplicate key.
        ht.Add("First", "Oldsmobile")
        ht.Add("Second", "Geo")
        ht.Add("Third", "Plymouth")

        'first loop through the Keys Collection, printing out "Car: " and the 
        'associated strKey
        For Each strKey In ht.Keys
            ' Hashtable keys come out in hash order, not insertion order.
            Console.WriteLine("Car: " + strKey)
        Next

        'Get the IDictionaryEnumerator 
        obj = ht.GetEnumerator()
        'Reset enumerator to beginning of collection
        obj.Reset() 
        'MoveNext to the first element of the hash table
        obj.MoveNext() 
        'Print out the Key and Value of the element
        Console.WriteLine("The key is: " & obj.Key)
        Console.WriteLine("The value is: " & obj.Value)

        'Cast the element to a DictionaryEntry
        de = obj.Current
        Console.WriteLine("Once again, the key is: " & de.Key)
        Console.WriteLine("Once again, the value is: " & de.Value)

    End Sub

End Module
