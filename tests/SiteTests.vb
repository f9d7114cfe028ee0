Imports System.Net.Http
Imports Xunit

Public Class SiteTests
    Private Shared ReadOnly Boxes As String() = {"txtFirstName", "txtLastname", "txtEmail", "txtPhone", "txtStreetAddr", "txtCity", "txtState", "txtZip"}
    Private ReadOnly Client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}

    <Fact>
    Public Sub OpensTheContactForm()
        Dim page = Client.GetStringAsync("WebForm1.aspx").Result
        For Each box In Boxes
            Assert.Contains($"type=""text"" name=""{box}""", page)
        Next
        Assert.Contains("type=""submit"" name=""Button1""", page)
    End Sub
End Class
