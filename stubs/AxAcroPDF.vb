' Stand-in for Adobe Reader's ActiveX control (AxAcroPDFLib.AxAcroPDF), which can't be had here.
' A plain control that shows which file it was asked to load and which named destination or page
' it was asked to go to. Only the members the program calls are here.
Namespace Global.AxAcroPDFLib
    Public Class AxAcroPDF
        Inherits Label

        Private strfile As String = ""
        Private strplace As String = ""

        Public Sub New()
            TextAlign = ContentAlignment.MiddleCenter
            BackColor = Color.White
        End Sub

        Public Function LoadFile(ByVal fileName As String) As Boolean
            strfile = fileName
            strplace = "first page"
            ShowPlace()
            Return IO.File.Exists(fileName)
        End Function

        ' src takes a file name with an optional "#Page=n" part.
        Public Property src() As String
            Get
                Return strfile
            End Get
            Set(ByVal value As String)
                Dim pos As Integer = value.IndexOf("#")
                If pos >= 0 Then
                    strfile = value.Substring(0, pos)
                    strplace = value.Substring(pos + 1)
                Else
                    strfile = value
                    strplace = "first page"
                End If
                ShowPlace()
            End Set
        End Property

        Public Sub setNamedDest(ByVal namedDest As String)
            strplace = "named destination " & namedDest
            ShowPlace()
        End Sub

        Public Sub gotoFirstPage()
            strplace = "first page"
            ShowPlace()
        End Sub

        Private Sub ShowPlace()
            Text = "PDF viewer stand-in" & vbCrLf & IO.Path.GetFileName(strfile.Replace("\", "/")) & ": " & strplace
        End Sub
    End Class
End Namespace
