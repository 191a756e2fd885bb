Option Strict On
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    'TEST CODE BELOW--TO MAKE SURE IT STILL COMPILES
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

        ' Text "5" gives 5 + 2 + 2.3 = 9.3, which CInt rounds to 9; empty text throws.
        Dim test As Integer = CInt(CType(txtTest.Text, Double) + 2 + 2.3)
        ' Val gives 0 for empty or non-numeric text instead of throwing.
        test = CInt(Val(txtTest.Text))
        test = CType(txtTest.Text, Integer)

    End Sub

End Class
