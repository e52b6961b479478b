' Stand-in for WebKit.NET's WebKitBrowser (a Windows-only browser engine, served by no registry).
' It loads nothing and runs no script: it shows the page source last given to DocumentText as
' plain text, with the scripts handed to it below.
Imports System.Windows.Forms

Public Class WebKitBrowser
    Inherits TextBox

    Private _documentText As String = String.Empty

    Public Sub New()
        Multiline = True
        Me.ReadOnly = True
        ScrollBars = ScrollBars.Both
    End Sub

    Public Property Url As Uri

    Public Property ObjectForScripting As Object

    Public Property DocumentText As String
        Get
            Return _documentText
        End Get
        Set(value As String)
            _documentText = value
            Text = value
        End Set
    End Property

    Public Function StringByEvaluatingJavaScriptFromString(script As String) As String
        AppendText(Environment.NewLine & script)
        Return String.Empty
    End Function

End Class
