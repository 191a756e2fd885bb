Module Module1
    Sub Main()

        ' Entries stay sorted by key, so indexes follow alphabetical order rather than insertion
        ' order. Here both agree: First=0, Second=1, Third=2.
        Dim sl As New SortedList

        '   Add 3 items        
        sl.Add("First", "Oldsmobile Cutlas Supreme")
        ' Add throws on a duplicate key.
        sl.Add("Second", "Geo Prism")
        sl.Add("Third", "Plymouth Grand Voyager")

        '   Get index of key and retrieve a value        
        Console.WriteLine("Index of key Third: " + sl.IndexOfKey("Third").ToString())
        Console.WriteLine("Value of Third: " & sl.Item("Third"))
        Console.WriteLine("Car count: " + sl.Count.ToString())
        Console.WriteLine("Car capacity: " + sl.Capacity.ToString())

        Console.WriteLine(vbCrLf + "Using Key/Values")
        Console.WriteLine("=============")
        Dim i As Integer
        For i = 0 To sl.Count - 1
            ' Each key lookup is a binary search, unlike reading by index.
            Console.WriteLine(sl.GetKey(i) & " - " & sl.Item(sl.GetKey(i)))
        Next i        
        
        '   Enumerate SortedList using indexes and
        '   GetByIndex and GetKeyList methods
        '   *Reminder: This code can be slow!        

        Console.WriteLine(vbCrLf + "Using Indexes")
        Console.WriteLine("=============")
        For i = 0 To sl.Count - 1
            Console.WriteLine(sl.GetKeyList().Item(i) & " - " & sl.GetByIndex(i))
        Next i

    End Sub 'Main    
End Module
