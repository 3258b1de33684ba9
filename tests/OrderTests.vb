Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports Xunit

''' <summary>
''' Starts the stand-in from stubs/ on the address of src/App.config for the tests, and stops it
''' after them.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly Server As Process = OrderTests.Mono(OrderTests.Built("stubs/DPDCloudStub", "DPDCloudStub.exe"))

    Public Sub New()
        ' Tries a TCP connect up to 100 times, 100 ms apart (about 10 s), until the listener
        ' answers. If it never does, the constructor still returns and the tests fail later, when
        ' the program cannot reach the service.
        For attempt = 1 To 100
            Try
                Using client As New TcpClient("localhost", 8765)
                End Using
                Return
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
    End Sub
End Class

''' <summary>
''' Runs WelbeNo.exe under mono on a folder, as its users start it, against the stand-in.
''' </summary>
Public Class OrderTests
    Implements IClassFixture(Of StandIn)

    Private Shared ReadOnly Windows1252 As Encoding = CodePagesEncoding()

    Private Shared Function CodePagesEncoding() As Encoding
        ' GetEncoding(1252) throws on .NET Core unless the code-pages provider is registered
        ' first. The input file and the label PDF both use this single-byte code page.
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    Friend Shared Function Built(project As String, exe As String) As String
        Dim output As New DirectoryInfo(AppContext.BaseDirectory)
        ' From a test output folder such as tests/bin/Debug/<framework>/, four Parent steps reach
        ' the repository root, and output.Parent.Name is the build configuration. For example,
        ' Debug leads to root/src/bin/Debug/net48/WelbeNo.exe.
        Return Path.Combine(output.Parent.Parent.Parent.Parent.FullName, project, "bin", output.Parent.Name, "net48", exe)
    End Function

    Friend Shared Function Mono(ParamArray args As String()) As Process
        Dim start As New ProcessStartInfo("mono") With {.UseShellExecute = False}
        For Each arg In args
            start.ArgumentList.Add(arg)
        Next
        ' MONO_IOMAP lets Mono map Windows-style paths (case and backslashes) onto the file
        ' system.
        start.Environment("MONO_IOMAP") = "all"
        ' The German locale makes the program format numbers with a decimal comma, which the
        ' "ParcelData.Weight = 2,5" check relies on.
        start.Environment("LANG") = "de_DE.UTF-8"
        start.Environment("LC_ALL") = "de_DE.UTF-8"
        Return Process.Start(start)
    End Function

    ''' <summary>The 36 lines of a good input file, in the German culture that the tests set.</summary>
    Private Shared Function Input() As String()
        ' Index 15 holds the zip code and index 35 the ship service, which the tests below
        ' replace. The umlauts and ß check that the text survives code page 1252 from the input
        ' file through the request to the log and the label.
        Return {"A001", "4711", "12", "LS99", "F7", "250", "LIBS", "Artikel", "1", "F12", "F13", "F14",
                "Jürgen Müßig", "Königstraße", "DE", "70173", "Öhringen", "0711 123456", "F18", "16", "12",
                "F22", "F23", "F24", "F25", "F26", "F27", "F28", "F29",
                "Shop", "PARTNERSECRET", "123456", "USERSECRET", "7a", "16.12.2026", "Classic"}
    End Function

    ''' <summary>Writes the input file into a new folder, runs the program on it and returns the folder.</summary>
    Private Shared Function Run(lines As IEnumerable(Of String), Optional fails As Boolean = False) As String
        Dim folder = Directory.CreateTempSubdirectory("welbeno").FullName
        File.WriteAllLines(Path.Combine(folder, "DPD_Paketdaten.txt"), lines, Windows1252)
        Dim program = Mono(Built("src", "WelbeNo.exe"), folder)
        ' The 60-second limit makes a hung program fail the test instead of blocking the run.
        Assert.True(program.WaitForExit(60000))
        ' A nonzero exit code is expected only when fails is True.
        Assert.Equal(fails, program.ExitCode <> 0)
        Return folder
    End Function

    Private Shared Function Output(folder As String, name As String) As String
        Return File.ReadAllText(Path.Combine(folder, name))
    End Function

    Private Shared Function Label(folder As String) As String
        Return Windows1252.GetString(File.ReadAllBytes(Path.Combine(folder, "DPD_PDF.pdf")))
    End Function

    <Fact>
    Public Sub PlacesTheOrderAndWritesParcelNumberLabelAndLog()
        Dim folder = Run(Input())

        Dim parcelNo = Output(folder, "DPD_Paketnummer.txt")
        Assert.Matches("^\d{14}$", parcelNo)
        Dim pdf = Label(folder)
        Assert.StartsWith("%PDF", pdf)
        Assert.Contains("(Parcel " & parcelNo & ")", pdf)
        Assert.Contains("(Jürgen Müßig)", pdf)
        Dim log = Output(folder, "DPD_Request.txt")
        Assert.Contains("ShipAddress.Name = Jürgen Müßig" & vbCrLf, log)
        Assert.Contains("ShipAddress.Street = Königstraße" & vbCrLf, log)
        Assert.Contains("ShipAddress.City = Öhringen" & vbCrLf, log)
        Assert.Contains("ParcelData.Weight = 2,5" & vbCrLf, log)
        Assert.Contains("PartnerCredentials.Token = ***" & vbCrLf, log)
        Assert.Contains("UserCredentials.Token = ***" & vbCrLf, log)
        ' Both secrets contain "SECRET", so this checks that the masking to *** leaves no token in
        ' the log.
        Assert.DoesNotContain("SECRET", log)
    End Sub

    <Theory>
    <InlineData("Express_12", "Express_12")>
    <InlineData("express_12", "Classic")>
    Public Sub MatchesTheShipServiceCaseSensitively(line As String, shipped As String)
        Dim lines = Input()
        lines(35) = line
        Dim folder = Run(lines)

        Assert.Contains("(" & shipped & ")", Label(folder))
        Assert.Contains("ParcelData.ShipService = DPDCloudService.ShipServiceType." & shipped & vbCrLf, Output(folder, "DPD_Request.txt"))
    End Sub

    <Fact>
    Public Sub WritesTheServiceErrorAndNoLabelWhenTheOrderIsRefused()
        Dim lines = Input()
        lines(15) = ""
        Dim folder = Run(lines)

        Assert.Contains("ZipCode", Output(folder, "DPD_Paketnummer.txt"))
        Assert.False(File.Exists(Path.Combine(folder, "DPD_PDF.pdf")))
    End Sub

    <Fact>
    Public Sub EndsWithAnErrorAndWritesNoLogWhenTheInputFileIsShort()
        ' With 35 lines instead of 36, the program must exit with an error before it writes the
        ' log or the parcel-number file.
        Dim folder = Run(Input().Take(35), fails:=True)

        Assert.False(File.Exists(Path.Combine(folder, "DPD_Request.txt")))
        Assert.False(File.Exists(Path.Combine(folder, "DPD_Paketnummer.txt")))
    End Sub
End Class
