Module Module1
    ' Simple namespace and class demonstrating array lists.

    Public Class Car
        Public Make As String
        Public Model As String
        Public Year As Integer

        Public Sub New(ByVal xMake As String, ByVal xModel As String, ByVal xYear As Integer)
            Make = xMake
            Model = xModel
            Year = xYear
        End Sub
    End Class

    Public Class Truck
        Public Make As String
        Public Model As String
        Public Year As Integer
        Public TowingCapacity As Integer

        Public Sub New(ByVal xMake As String, ByVal xModel As String, ByVal xYear As Integer, ByVal xTowingCapacity As Integer)
            Make = xMake
            Model = xModel
            Year = xYear
            TowingCapacity = xTowingCapacity
        End Sub
    End Class


    Sub Main()
        ' Init three objects.
        Dim car1 As New Car("Dodge", "Viper", 2002)
        Dim car2 As New Car("Jaguar", "XJ8", 2001)
        Dim car3 As New Car("Mercedes", "SL55", 2003)

        ' Create a new ArrayList object with capacity of five cars.
        Dim cars As New ArrayList(5)

        ' Add data to the ArrayList.
        cars.Add(car1)
        ' Three adds fit within the initial capacity of 5, so the first print shows 5 and
        ' TrimToSize then cuts it to 3.
        cars.Add(car2)
        cars.Add(car3)

        ' Print the maximum number of elements the ArrayList can hold before it has to increase its internal size.
        Console.Write("Number of car objects that the ArrayList can hold: " _
        + cars.Capacity.ToString() & vbCrLf)

        ' Trim the capacity to the actual number of elements.
        cars.TrimToSize()

        ' Print the maximum number of elements the ArrayList can hold AFTER it has been trimmed.
        Console.Write("Number AFTER ArrayList is Trimmed: " + cars.Capacity.ToString() + vbCrLf)

        ' Demonstrate accessing elements of the ArrayList by addressing cars(1).

        Console.Write("The second car is a:" & cars(1).Make & " - " & cars(1).Model & " (" _
        & cars(1).Year.ToString() & ")" & vbCrLf)

        ' Print the number of elements in the ArrayList.
        Console.Write("Number of cars: " + cars.Count.ToString() + vbCrLf)

        ' Find car3 in the ArrayList using the Contains method.
        Dim carFound As Boolean = cars.Contains(car3)
        ' Car does not override Equals, so Contains and Remove match by reference only; a new Car
        ' with the same fields would not be found.
        Console.Write("The car was found in the Array: " + carFound.ToString() + vbCrLf)

        ' Remove car3 from the ArrayList.
        cars.Remove(car3)

        ' Find car3 in the ArrayList using the Contains method.
        carFound = cars.Contains(car3)
        ' After removing car3 the count is 2 and Contains returns False.
        Console.Write("Number of cars AFTER car3 is removed: " + cars.Count.ToString() + vbCrLf)
        Console.Write("The car was found in the Array: " + carFound.ToString() + vbCrLf)

        ' FixedSize and ReadOnly return wrappers over cars, not copies, so later changes to cars
        ' show through them.
        Dim fixedCars As ArrayList = ArrayList.FixedSize(cars)

        ' Add and Remove on fixedCars throw NotSupportedException, but items can still be
        ' replaced.
        If (fixedCars.IsFixedSize) Then
            Console.Write("The fixedCars is fixed in size!" + vbCrLf)
        End If

        Dim readonlyCars As ArrayList = ArrayList.ReadOnly(cars)

        ' Any change through readonlyCars throws NotSupportedException.
        If readonlyCars.IsReadOnly Then
            Console.Write("The readonlyCars is READ ONLY!" + vbCrLf)
        End If

        ' This demo converts the Cars ArrayList into a simple object array called store().
        Dim store(cars.Count) As Object

        ' Copy the cars ArrayList to the object array store
        store = cars.ToArray()

        Dim itemcar As Car

        ' Each element is cast to Car here, so a non-Car element in store would throw
        ' InvalidCastException.
        For Each itemcar In store
            Console.Write("Car in array: " + itemcar.Make + vbCrLf)
        Next

        ' --- Advanced Data Adding ---

        ' This block of code demonstrates adding objects of different types to an ArrayList.

        ' Creates a new ArrayList
        Dim array1 As New ArrayList()

        ' Adds two objects (a Car and a Truck object) to the ArrayList.
        array1.Add(car1)
        array1.Add(New Truck("Ford", "F-10", 2002, 15))

        ' A variable that is used to retrieve the current object.
        Dim current As Object

        ' A string used to retrieve the name of the object type, for example "Car".
        Dim adString As String

        ' Type.Name omits the namespace and module, so a nested Car still gives "Car".
        For Each current In array1

            ' The .ToString is applied to the .Name string of the Type of current.
            ' If current is a Car, adString = "Car".
            adString = current.GetType().Name.ToString()

            ' Select Case executes only the block whose Case string matches
            ' the type name of the current object.
            Select Case adString
                ' Types other than Car and Truck print nothing.
                Case "Car"
                    Console.Write("CAR" + vbCrLf)
                Case "Truck"
                    Console.Write("TRUCK" + vbCrLf)
            End Select

            ' --- End Advanced Data adding ---
        Next

    End Sub

End Module
