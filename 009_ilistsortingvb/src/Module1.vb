' Prints three cars in insertion order, sorts the ArrayList by model year through Car's CompareTo,
' prints them again, then binary-searches the sorted list for the Viper.
Option Explicit
Option Strict

Imports System
Imports System.Collections

' Title      : Introduction to Sorting IList's 
Module Module1


    Sub Main()

        Dim Car1 As Car = New Car("Dodge", "Viper", 2002)
        Dim Car2 As Car = New Car("Jaguar", "XJ8", 2001)
        Dim Car3 As Car = New Car("Mercedes", "SL55", 2003)

        ' Capacity 2 is only a starting size; the third Add grows the list.
        Dim Cars As ArrayList = New ArrayList(2)

        Cars.Add(Car1)
        Cars.Add(Car2)
        Cars.Add(Car3)

        Dim current As Car

        Console.Write("LOOP!!!" & vbCrLf)
        For Each current In Cars
            Console.Write(current.Make & " - " & current.Model & " (" & _
              current.Year.ToString & ")" & vbCrLf)
        Next

        Console.Write("SORT!!!" & vbCrLf)
        ' With no comparer, Sort uses each Car's CompareTo, giving the order 2001, 2002, 2003.
        Cars.Sort()

        For Each current In Cars
            Console.Write(current.Make & " - " & current.Model & " (" & _
              current.Year.ToString & ")" & vbCrLf)
        Next

        Dim intIndex As Integer
        ' BinarySearch compares by year alone and needs the prior sort; the 2002 Viper is found at
        ' index 1.
        intIndex = Cars.BinarySearch(Car1)
        Console.Write("Found Car1 as location: " & intIndex.ToString() & vbCrLf)

    End Sub

    Public Class Car
        Implements IComparable
        Public Make, Model As String
        Public Year As Integer

        Public Sub New(ByVal xMake As String, ByVal xModel As String, ByVal xYear As Integer)
            Make = xMake
            Model = xModel
            Year = xYear
        End Sub

        Public Function CompareTo(obj As Object) As Integer _
                           Implements IComparable.CompareTo
            ' Perform type-safe comparison
            Dim Car2 As Car = CType(obj, Car)
            ' The year difference gives the sign, e.g. Viper against Jaguar is 2002 - 2001 = 1, so
            ' the Viper sorts after.
            Return Year - Car2.Year
        End Function

    End Class

End Module
