''' <summary>
''' Builds three lists of cars, then reshapes a fourth list with ArrayList range operations and
''' prints it after each step. list1 starts as a GetRange view over list2, so every add, insert, set
''' and remove made through list1 also changes list2. Each step is followed by the same loop, which
''' prints make, model and year in list order.
''' </summary>
Module Module1

    ''' <summary>
    ''' Holds one car's make, model and year, and orders cars by year alone.
    ''' </summary>
    Public Class Car
        Implements IComparable
        Public Make As String
        Public Model As String
        Public Year As Int32

        ''' <summary>
        ''' Subtracts the two years, so the result is negative when this car is older and zero for
        ''' the same year. For example, 1995 against 1998 gives -3.
        ''' </summary>
        Public Overridable Function CompareTo(ByVal obj As Object) As Int32 _
           Implements IComparable.CompareTo

            Dim that As Car = CType(obj, Car)
            Return Me.Year - that.Year

        End Function

        Public Sub New(ByVal xMake As String, ByVal xModel As String, _
                        ByVal xYear As Int32)
            Make = xMake
            Model = xModel
            Year = xYear
        End Sub

    End Class


    Sub Main()

        Dim list1 As ArrayList = New ArrayList(5)
        Dim currentCar As Car
        Dim list2 As ArrayList
        Dim list4 As ArrayList = New ArrayList(3)


        Dim Car1 As Car = New Car("Dodge", "Viper", 2002)
        list4.Add(Car1)
        Dim Car2 As Car = New Car("Jaguar", "XJ8", 2001)
        list4.Add(Car2)
        Dim Car3 As Car = New Car("Mercedes", "SL55", 2003)
        list4.Add(Car3)

        Dim list5 As ArrayList = New ArrayList(3)
        Dim Car4 As Car = New Car("Honda", "Pilot", 2003)
        list5.Add(Car4)
        Dim Car5 As Car = New Car("Ford", "Excursion", 2003)
        list5.Add(Car5)
        Dim Car6 As Car = New Car("GMC", "Suburban", 2003)
        list5.Add(Car6)

        list2 = New ArrayList(3)
        Dim Car7 As Car = New Car("Oldsmobile", "Cutlass Supreme", 1985)
        list2.Add(Car7)
        Dim Car8 As Car = New Car("Oldsmobile", "Cutlass Supreme", 1986)
        list2.Add(Car8)
        Dim Car9 As Car = New Car("Geo", "Prism", 1995)
        list2.Add(Car9)
        Dim Car10 As Car = New Car("Plymouth", "Grand Voyager", 1998)
        list2.Add(Car10)
        Dim Car11 As Car = New Car("Nissan", "Altima", 2000)
        list2.Add(Car11)

        ' Takes indices 2 and 3 of list2, giving the 1995 Geo Prism and the 1998 Plymouth Grand
        ' Voyager.
        list1 = list2.GetRange(2, 2)
        Console.Write("After GetRange" + ControlChars.NewLine)

        For Each currentCar In list1
            Console.Write(currentCar.Make + " - " + currentCar.Model + " (" + currentCar.Year.ToString + _
                               ")" + ControlChars.NewLine)
        Next

        ' Appends list5's items 1 and 2, the Ford and the GMC, which makes four entries.
        list1.AddRange(list5.GetRange(1, 2))
        Console.Write(ControlChars.NewLine + "After AddRange" + ControlChars.NewLine)

        For Each currentCar In list1
            Console.Write(currentCar.Make + " - " + currentCar.Model + " (" + currentCar.Year.ToString + _
                               ")" + ControlChars.NewLine)
        Next

        ' Inserts list4's three cars before the GMC at index 3, giving Geo, Plymouth, Ford, Dodge,
        ' Jaguar, Mercedes, GMC.
        list1.InsertRange(3, list4)
        Console.Write(ControlChars.NewLine + "After InsertRange" + ControlChars.NewLine)

        For Each currentCar In list1
            Console.Write(currentCar.Make + " - " + currentCar.Model + " (" + currentCar.Year.ToString + _
                               ")" + ControlChars.NewLine)
        Next

        ' Copies list2's first two entries, the 1985 and 1986 Oldsmobiles, over indices 1 and 2.
        ' The count stays at seven.
        list1.SetRange(1, list2.GetRange(0, 2).ToArray)
        Console.Write(ControlChars.NewLine + "After SetRange" + ControlChars.NewLine)

        For Each currentCar In list1
            Console.Write(currentCar.Make + " - " + currentCar.Model + " (" + currentCar.Year.ToString + _
                               ")" + ControlChars.NewLine)
        Next

        ' Drops indices 1 through 4, leaving Geo, Mercedes and GMC.
        list1.RemoveRange(1, 4)

        Console.Write(ControlChars.NewLine + "After RemoveRange" + ControlChars.NewLine)

        For Each currentCar In list1
            Console.Write(currentCar.Make + " - " + currentCar.Model + " (" + currentCar.Year.ToString + _
                               ")" + ControlChars.NewLine)
        Next

    End Sub

End Module
