Imports System.IO
Imports System.Threading
Imports SlopeAnaly.WebService

''' <summary>The program's SOAP clients over HTTP against the stand-in service on loopback.</summary>
Public Class WebServiceTests
    Implements IDisposable
    ''' <summary>
    ''' Both clients build their URLs from this port, so it must match the one the service listens
    ''' on.
    ''' </summary>
    Private Const Port As Integer = 18731
    Private ReadOnly service As New StandInService(Port)

    ''' <summary>
    ''' xUnit creates a new instance of this class for each test, so every test starts its own
    ''' service here and stops it in Dispose.
    ''' </summary>
    Public Sub New()
        service.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        service.Stop()
    End Sub

    <Fact>
    Public Sub MyServiceKeepsFeedbackAndRefusesUsers()
        Dim client As New PeldaRel.MyService With {.Url = "http://127.0.0.1:" & Port & "/myservice.asmx"}
        ' A new GUID in "N" form makes this run's feedback line unique, so Contains cannot match a
        ' line left by an earlier run.
        Dim mark As String = Guid.NewGuid().ToString("N")
        client.IsFeedBack("user@example.org", "Slices " & mark, "remarks " & mark)
        ' The service is expected to write the three feedback fields as one tab-separated line.
        Assert.Contains("user@example.org" & vbTab & "Slices " & mark & vbTab & "remarks " & mark, File.ReadAllLines(service.FeedbackFile))
        Assert.Equal("False", client.IsUserValid("user", "secret"))
        Dim answer As String = Nothing
        Dim done As New ManualResetEventSlim()
        ' The handler stores the result and sets the event, so the test thread can block until the
        ' async call answers.
        AddHandler client.IsUserValidCompleted, Sub(s, e)
                                                    answer = e.Result
                                                    done.Set()
                                                End Sub
        client.IsUserValidAsync("user", "secret")
        ' Wait returns False after 20 seconds without an answer, which fails the test instead of
        ' hanging it.
        Assert.True(done.Wait(TimeSpan.FromSeconds(20)))
        Assert.Equal("False", answer)
    End Sub

    <Fact>
    Public Sub GsProductServicesGreetsAndRefusesUsers()
        Dim client As New SAService.GsProductServices With {.Url = "http://127.0.0.1:" & Port & "/productservices.asmx"}
        Assert.Equal("Hello World", client.HelloWorld())
        Assert.Equal("False", client.IsUserValid("user", "secret", 155))
        Dim answer As String = Nothing
        Dim done As New ManualResetEventSlim()
        AddHandler client.HelloWorldCompleted, Sub(s, e)
                                                   answer = e.Result
                                                   done.Set()
                                               End Sub
        client.HelloWorldAsync()
        Assert.True(done.Wait(TimeSpan.FromSeconds(20)))
        Assert.Equal("Hello World", answer)
    End Sub
End Class
