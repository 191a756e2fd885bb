''' <summary>
''' Runs a Windows form whose button click appends lines to a text box, one of them compiled in only
''' for DEBUG builds.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form
    <System.STAThread()> _
    Public Shared Overloads Sub Main()
        Application.Run(New Form1)
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Const MyConstant As Boolean = False
        txtMessage.Text &= "Demo" & vbCrLf

#If DEBUG = True Then
        ' This line is removed at compile time unless the DEBUG constant equals True.
        txtMessage.Text &= "Debugging" & vbCrLf
#End If
        txtMessage.Text &= "MyConstant = " & MyConstant & vbCrLf

    End Sub
End Class
