' Prints 1 through 6, ending the loop early at 7.
Imports System

Module Module1
Sub Main(ByVal CmdArgs() As String)
Console.WriteLine("Now testing the exit for ...")
For x As Integer = 1 To 10
   ' Exits before printing, so 7 never appears.
   If x = 7 Then Exit For
   Console.WriteLine(x.ToString)
Next
End Sub
End Module
