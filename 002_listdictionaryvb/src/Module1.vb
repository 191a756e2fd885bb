' Stores five cars in a ListDictionary keyed by model name, then prints all keys, all values, and
' one car fetched by its key. Each Car only holds make, model and year, and can compare itself to
' another Car by year.
Imports System.Collections.Specialized

Module Module1

    Sub Main()
        'Create our ListDictionary
        Dim List As New ListDictionary()

        'Create some cars to add to our list
        Dim oldsmobile1 As New Car("Oldsmobile", "Cutlass Supreme", 1985)
        Dim oldsmobile2 As New Car("Oldsmobile", "Cutlass Supreme Broughm", 1986)
        Dim geo As New Car("Geo", "Prism", 1995)
        Dim plymouth As New Car("Plymouth", "Grand Voyager", 1998)
        Dim nissan As New Car("Nissan", "Altima", 2000)

        'Add the cars to the List
        List.Add(oldsmobile1.Model, oldsmobile1)
        ' The two Oldsmobile models differ, so their keys stay distinct; a repeated key would make
        ' Add throw.
        List.Add(oldsmobile2.Model, oldsmobile2)
        List.Add(geo.Model, geo)
        List.Add(plymouth.Model, plymouth)
        List.Add(nissan.Model, nissan)

        'Loop through the List's Keys
        Dim key As String
        Console.Write(vbCrLf & "Loop through the Keys" & vbCrLf)
        For Each key In List.Keys
            Console.Write(key & vbCrLf)
        Next

        'Loop through the List's Values
        Dim currentCar As Car
        Console.Write(vbCrLf & "Loop through the Values" & vbCrLf)
        For Each currentCar In List.Values
            Console.Write(currentCar.Make & " - " & currentCar.Model & " (" & currentCar.Year.ToString & ")" & vbCrLf)
        Next

        'Access a value via its Key
        Console.Write(vbCrLf & "Access a value via its Key" & vbCrLf)
        ' The indexer returns Object, so CType converts it back to Car; "Prism" matches the key
        ' added for geo.
        Dim prism As Car = CType(List("Prism"), Car)
        Console.Write("The Prism's properties: " & prism.Make & " - " & prism.Model & " (" & prism.Year.ToString & ")" & vbCrLf)

    End Sub

    Public Class Car
        Implements IComparable

        ''' <summary>
        ''' One declaration makes both Make and Model String fields.
        ''' </summary>
        Public Make, Model As String
        Public Year As Integer

        ''' <summary>
        ''' The result is the year difference: 1985 against 1995 gives -10, so the older car sorts
        ''' first.
        ''' </summary>
        Public Overridable Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Dim comparing As Car = CType(obj, Car)
            ' Sort by year, oldest first
            Return Me.Year - comparing.Year
        End Function

        Public Sub New(ByVal xMake As String, ByVal xModel As String, ByVal xYear As Integer)
            Me.Make = xMake
            Me.Model = xModel
            Me.Year = xYear
        End Sub
    End Class
End Module
