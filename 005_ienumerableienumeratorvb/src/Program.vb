Imports System.Collections
Imports System.Diagnostics

Module Module1
Sub Main()
    ' Create a new instance of the EventLogReader class.
    Dim objELR As New EventLogReader("Application")

    Dim i As Integer
    ' Create a new instance of the EventLogReaderEnumerator class.
    Dim objELRE As EventLogReader.EventLogReaderEnumerator
    objELRE = New EventLogReader.EventLogReaderEnumerator(objELR)

    ' Iterate through the collection using the
    ' IEnumerable.GetEnumerator method.
    objELRE = objELR.GetEnumerator()

    ' Ensure we are at the beginning of the collection.
    objELRE.Reset()

    ' Manually iterate through the collection using the
    ' IEnumerator.MoveNext method and the Current property.
    If objELRE.MoveNext Then
        Dim currEventLogEntry As EventLogEntry
        ' Current is typed Object, so this assignment needs Option Strict Off.
        currEventLogEntry = objELRE.Current
        Console.Write("The current entry is: " + currEventLogEntry.Message.ToString)
    End If

    i = 0
    For i = 0 To 9
        If objELRE.MoveNext Then
            Dim currEventLogEntry As EventLogEntry
            currEventLogEntry = DirectCast(objELRE.Current, EventLogEntry)
            Console.Write(i.ToString + " - " + currEventLogEntry.EventID.ToString + " : " + currEventLogEntry.TimeGenerated.ToLongTimeString + ControlChars.NewLine)
        End If
    Next i
End Sub

Public Class EventLogReader
    Implements System.Collections.IEnumerable
    Implements IDisposable

    Private el As System.Diagnostics.EventLog

    Public Sub New(ByVal xEventLog As String)
        MyBase.New()
        el = New System.Diagnostics.EventLog()
        el.Log = xEventLog
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New EventLogReader.EventLogReaderEnumerator(Me)
    End Function

    ' Dispose - closes the event log and calls GC.SuppressFinalize, so that the
    '           finalizer is never called
    Public Sub Dispose() Implements IDisposable.Dispose
        el.Close()
        ' Take yourself off the Finalization queue
        ' to prevent finalization code for this object
        ' from executing a second time.
        GC.SuppressFinalize(Me)
    End Sub

    Public Class EventLogReaderEnumerator
        Implements System.Collections.IEnumerator
        Private parent As EventLogReader
        Private currentEntry As System.Diagnostics.EventLogEntry
        ''' <summary>
        ''' Holds the index of the next entry to read. After entry 0 is read it is 1.
        ''' </summary>
        Private currentIndex As Integer = 0

        Public Sub New(ByVal xParent As EventLogReader)
            MyBase.New()
            parent = xParent
        End Sub

        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                ' Is Nothing before the first MoveNext, and keeps the last entry after MoveNext
                ' returns False or after Reset.
                Return currentEntry
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            If currentIndex < parent.el.Entries.Count Then
                currentEntry = parent.el.Entries(currentIndex)
                currentIndex += 1
                Return True
            End If
            ' Reaching the end calls parent.Dispose, which closes the EventLog; reading it again
            ' reopens it, so Reset and MoveNext can run again.
            parent.Dispose()
            Return False
        End Function

        'Reset sets the index to the beginning of the collection.
        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            currentIndex = 0
        End Sub
    End Class
End Class
End Module
