Imports System.IO

Namespace WinFckEditor
    ''' <summary>
    ''' Hosts a browser-based editor page inside a WebBrowser. Text passes in and out through script
    ''' functions that the loaded page must define.
    ''' </summary>
    Public Class FckEditor
        Public Sub New()

            ' This call is required by the Windows Form Designer. 
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call. 


            WebBrowser2.ScrollBarsEnabled = False
            ' Script errors in the page are hidden instead of shown as dialogs.
            WebBrowser2.ScriptErrorsSuppressed = True

        End Sub

        Private HtmlWithoutPage As String = ""
        ''' <summary>
        ''' Until a document has loaded (Mono's WebBrowser has no engine and loads none), the
        ''' control keeps the text written to it and reads it back unchanged.
        ''' </summary>
        Public Property HtmlContent() As String
            Get
                Dim RetVal As String = HtmlWithoutPage
                If WebBrowser2.Document IsNot Nothing Then

                    Dim DocText = WebBrowser2.Document.InvokeScript("GetXHTML")
                    ' A script result that is not a string (or none) reads as an empty string.
                    RetVal = If(TryCast(DocText, String), "")
                End If
                Return RetVal

            End Get
            Set(ByVal value As String)
                HtmlWithoutPage = value
                If WebBrowser2.Document IsNot Nothing Then
                    Try

                        ' Script failures are swallowed, so a value that cannot be set is silently
                        ' lost.
                        WebBrowser2.Document.InvokeScript("SetHTML", New Object() {value})


                    Catch ex As Exception

                    End Try
                End If
            End Set
        End Property


        Private Sub FckEditor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            ' The check looks for fckeditor.js, but the page loaded is editor.html. If the script
            ' is missing, the exception is thrown from Load.
            If IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "fckeditor/fckeditor.js") Then
                Dim AddressUri As New System.Uri("file://" & System.AppDomain.CurrentDomain.BaseDirectory & "editor.html")


                Me.WebBrowser2.Url = AddressUri
            Else
                Throw New Exception("FCKeditor not found.  You must install FCKeditor into the application directory: " & System.AppDomain.CurrentDomain.BaseDirectory)
            End If


        End Sub
        ''' <summary>
        ''' Calling this has no effect.
        ''' </summary>
        Public Sub InitalizeEditor()

        End Sub


    End Class
End Namespace
