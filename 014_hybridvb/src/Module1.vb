' Fills a HybridDictionary with Car objects keyed by model name and prints the keys twice, once
' after five entries and again after fifteen. Between the two listings the dictionary grows past
' its small-list limit and switches internally from a list to a hash table. So the first listing
' follows insertion order, while the second need not.
Imports System
Imports System.Collections.Specialized
Imports Microsoft.VisualBasic

Module Module1

    Sub Main()

        ' The 3 is only an initial size hint; the collection still grows as entries are added.
        Dim HD As New HybridDictionary(3)

        Dim Car1 As New Car("Oldsmobile","Cutlass Supreme",1985)
        Dim Car2 As New Car("Oldsmobile","Cutlass Supreme Broughm",1986)
        Dim Car3 As New Car("Geo", "Prism",1995)
        Dim Car4 As New Car("Plymouth", "Grand Voyager", 1998)
        Dim Car5 As New Car("Nissan", "Altima", 2000)

        ' Add throws on a duplicate key, so each Model used as a key must be distinct; the two
        ' Cutlass models differ.
        HD.Add(Car1.Model, Car1)
        HD.Add(Car2.Model, Car2)
        HD.Add(Car3.Model, Car3)
        HD.Add(Car4.Model, Car4)
        HD.Add(Car5.Model, Car5)

        Console.Write ( ControlChars.CrLf & "Loop through the Keys" & ControlChars.CrLf )

        Dim strKey As String
        For Each strKey In HD.Keys
            Console.Write(strKey & ControlChars.CrLf)
        Next

        ' These ten additions bring the count to fifteen, which forces the switch to hashed
        ' storage.
        HD.Add("Viper", New Car("Dodge", "Viper", 2002))
        HD.Add("XJ8", New Car("Jaguar", "XJ8", 2001))
        HD.Add("SL55", New Car("Mercedes", "SL55", 2003))
        HD.Add("Pilot", New Car("Honda", "Pilot", 2003))
        HD.Add("Excusion", New Car("Ford", "Excursion", 2003))
        HD.Add("Suburban", New Car("GMC", "Suburban", 2003))
        HD.Add("Xtera", New Car("Nissan", "Xtera", 2000))
        HD.Add("Mustang", New Car("Ford", "Mustang", 1966))
        HD.Add("Skylark", New Car("Buick", "Skylark", 1983))
        HD.Add("Continental", New Car("Lincon", "Continental", 1974))

        Console.Write ( ControlChars.CrLf & "Loop through the Keys" & ControlChars.CrLf )

        For Each strKey In HD.Keys
            Console.Write(strKey & ControlChars.CrLf)
        Next

    End Sub

    Public Class Car
        Implements IComparable

        Public Make As String
        Public Model As String
        Public Year As Integer

        ''' <summary>
        ''' Orders cars by year only: a 1985 car against a 1995 car returns -10. obj must be a Car,
        ''' or the cast fails.
        ''' </summary>
        Public Overridable Function CompareTo(  ByVal obj As Object ) _
                              As Integer Implements IComparable.CompareTo
            Dim Temp As Car = Ctype(obj,Car)
            Return Me.Year - Temp.Year
        End Function
        Public Sub New ( ByVal xMake As String, ByVal xModel As String, _
                         ByVal xYear As Integer)
            Make = xMake
            Model = xModel
            Year = xYear
        End Sub
    End Class
End Module
