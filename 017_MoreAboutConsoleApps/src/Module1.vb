Module Module1

    ' Program to demonstrate how to use command line parameters
    Function Main(ByVal CmdArgs() As String) As Integer

        Dim i As Integer

        ' Using CmdArgs prtints each of the command line parameters
        ' The static function UBound gives the
        ' index of the last value in the array in this case
        For i = 0 To UBound(CmdArgs)
            ' With no arguments, UBound returns -1, so this line never runs.
            Console.WriteLine("Argument " & i.ToString & ": " & _
                CmdArgs(i).ToString)
        Next
        ' Zero becomes the process exit code, meaning success.
        Return (0)
    End Function

End Module
