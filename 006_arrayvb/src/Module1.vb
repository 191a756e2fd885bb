Module Module1
    Sub Main()


        ' The bound 5 gives six elements, 0 to 5. Index 5 is never set and stays 0.
        Dim intArray(5) As Integer

        intArray(0) = 4
        intArray(1) = 6
        intArray(2) = 9
        intArray(3) = 12
        intArray(4) = 6

        'Usage of the shared IndexOf, LastIndexOf methods
        'look for the sequence number of the array element with the value 12
        System.Console.Write("The Find the index of '12' :" & _
        ((System.Array.IndexOf(intArray, 12, intArray.GetLowerBound(0), intArray.Length - 1)).ToString() & vbNewLine))


        ' Index 5 holds 0, not 6, so the last 6 is at index 4.
        System.Console.Write("Find the last occurance of '6' : " & _
                            System.Array.LastIndexOf(intArray, 6))

        'Usage of property Rank, methods GetLength, GetUpperBound, GetLowerBound, and methode GetType

        Dim intMatrix(1, 2) As Integer

        intMatrix(0, 0) = 7
        intMatrix(0, 1) = 9
        intMatrix(0, 2) = 12
        intMatrix(1, 0) = 4
        intMatrix(1, 1) = 13
        intMatrix(1, 2) = 6

        System.Console.Write("The Rank is: " & (intMatrix.Rank.ToString() & vbNewLine))
        System.Console.Write("The length of the second element is: " _
                   & (intMatrix.GetLength(1).ToString() & vbNewLine))
        System.Console.Write("The upper bound of the second element is: " _
                   & (intMatrix.GetUpperBound(1).ToString() & vbNewLine))
        System.Console.Write("The lower bound of the second element is: " _
                   & (intMatrix.GetLowerBound(1).ToString() & vbNewLine))
        System.Console.Write("The type of the array is: " _
                   & (intMatrix.GetType.ToString() & vbNewLine))


        'the Car class
        'see bottom of this file
        'Usage of the Array class for type Car
        Dim CarArray(2) As Car

        Dim Toyota As New Car("Toyota", "Sequoia", 2003)
        Dim Ford As New Car("Ford", "Excursion", 2002)

        CarArray(0) = Toyota
        CarArray(1) = Ford
        CarArray(2) = New Car("Chevrolet", "Trailblazer", 2001)

        'look for the array elements value
        'with the GetValue method
        Dim X As Car
        ' X is the same object as CarArray(2), the Chevrolet. It stays that object after the
        ' reverse.
        X = CarArray.GetValue(2)

        'Create a String with all the info
        Dim xOutput As String

        xOutput = "The Car at the Index of 2 is: " _
              & X.Make & " " & X.Model & "-" & _
              X.Year.ToString() & vbNewLine
        'and output it
        Console.Write(xOutput)

        'Loop thru the CarArray and read all its values
        Console.Write(vbNewLine & "LOOP!!!" & vbNewLine)
        For Each C As Car In CarArray
            Console.Write(C.Make & " " & C.Model & "-" & _
              C.Year.ToString() & vbNewLine)
        Next

        'loop thru the array by index, from 0 to Length - 1
        Dim y As Integer
        Console.Write(vbNewLine & "Indexer Based LOOP!!!" & vbNewLine)
        ' To is inclusive, so Length - 1 stops at the last index, 2.
        For y = 0 To CarArray.Length - 1
            'read all values again
            Console.Write(CarArray(y).Make & " - " & _
              CarArray(y).Model & " (" & _
              CarArray(y).Year.ToString() & vbNewLine)
        Next


        'Reverse the array
        Console.Write(vbNewLine & "REVERSE!!!" & vbNewLine)
        ' Reverses in place, giving Chevrolet, Ford, Toyota.
        Array.Reverse(CarArray)

        For Each C As Car In CarArray
            Console.Write(C.Make & " " & C.Model & "-" & _
              C.Year.ToString() & vbNewLine)
        Next

        'make a clone an Car Array
        Dim CarArray2() As Car
        ' Clone is shallow: a new array holding the same Car objects.
        CarArray2 = CType(CarArray.Clone(), Car())

        'overwrite the element at index 2 with the value of X
        Console.Write(vbNewLine & "Overwriting the first element ..." & vbNewLine)

        ' Index 2 of the copy held the Toyota and now holds the Chevrolet again. CarArray keeps
        ' its Toyota.
        CarArray2.SetValue(X, 2)

        Dim C2 As Car

        For Each C2 In CarArray2
            Console.Write(C2.Make & " " & C2.Model & "-" & _
              C2.Year.ToString() & vbNewLine)
        Next

        ' Sets index 1, the Ford, to Nothing.
        Array.Clear(CarArray2, 1, 1)

        Dim C3 As Car

        For Each C3 In CarArray2
            ' Without this check, reading C3.Make on the cleared slot throws.
            If C3 IsNot Nothing Then
                Console.Write(C3.Make & " " & C3.Model & "-" & _
                  C3.Year.ToString() & vbNewLine)
            End If
        Next

    End Sub


    Public Class Car

        Public Make As String
        Public Model As String
        Public Year As Integer
        Sub New(ByVal xMake As String, ByVal xModel As String, ByVal xYear As Integer)
            Make = xMake
            Model = xModel
            Year = xYear
        End Sub

    End Class

End Module
