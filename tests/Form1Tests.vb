' All tests share one class, so xunit runs them one after another on a single Windows Forms state.
Public Class Form1Tests

    ''' <summary>
    ''' Looked up once by reflection as the non-public static field "os" on Environment; WithOS
    ''' writes to it, so each test using WithOS depends on that field existing.
    ''' </summary>
    Private Shared ReadOnly OSField As Reflection.FieldInfo =
        GetType(Environment).GetField("os", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)

    ' Puts an OperatingSystem of the test's own into Mono's Environment.OSVersion while action runs.
    Private Shared Sub WithOS(platform As PlatformID, version As Version, servicePack As String, action As Action)
        ' Kept so the Finally block can restore the real value even when the action throws,
        ' leaving later tests with the real OSVersion.
        Dim saved = Environment.OSVersion
        ' OperatingSystem is built through a non-public instance constructor that takes platform,
        ' version and service pack in that order.
        OSField.SetValue(Nothing, Activator.CreateInstance(GetType(OperatingSystem),
            Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing,
            New Object() {platform, version, servicePack}, Nothing))
        Try
            action()
        Finally
            OSField.SetValue(Nothing, saved)
        End Try
    End Sub

    <Fact>
    Public Sub StartOpensTheMainFormAndEndsWhenItCloses()
        Dim title As String = Nothing
        ' The timer polls every 200 ms because the test expects the entry point call below to
        ' return only after the form closes.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Ticks that come before any form is open do nothing, so the timer keeps polling
                ' until one exists.
                If Application.OpenForms.Count = 0 Then Return
                ' Stopping first keeps a later tick from closing another form.
                timer.Stop()
                title = Application.OpenForms(0).Text
                Application.OpenForms(0).Close()
            End Sub
        timer.Start()
        ' Runs the program's entry point with an empty argument array, as a start without
        ' arguments would.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        timer.Dispose()
        Assert.Equal("Bepaal Windows versie", title)
    End Sub

    <Fact>
    Public Sub NewFormShowsVersionNameAndServicePack()
        ' Unix with version 6.1 checks that the service pack label follows the OS value even when
        ' no Windows name applies.
        WithOS(PlatformID.Unix, New Version(6, 1), "Service Pack 3",
            Sub()
                Using form As New Form1()
                    ' GetOSVersion gives Nothing on Unix, which a label shows as "".
                    Assert.Equal("", form.Controls("lblOS").Text)
                    Assert.Equal("Service Pack 3", form.Controls("lblServicePack").Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub GetOSVersionNamesEachPlatformAndVersion()
        ' Each row holds platform, major, minor and the expected name; 4.20, 5.3, 6.2 and 10.0
        ' cover the "Onbekend" fallback.
        Dim cases = New Object()() {
            New Object() {PlatformID.Win32S, 3, 10, "Win 3.1"},
            New Object() {PlatformID.Win32Windows, 4, 0, "Windows 95"},
            New Object() {PlatformID.Win32Windows, 4, 10, "Windows 98"},
            New Object() {PlatformID.Win32Windows, 4, 90, "Windows ME"},
            New Object() {PlatformID.Win32Windows, 4, 20, "Onbekend"},
            New Object() {PlatformID.Win32NT, 3, 51, "NT 3.51"},
            New Object() {PlatformID.Win32NT, 4, 0, "NT 4.0"},
            New Object() {PlatformID.Win32NT, 5, 0, "Windows 2000"},
            New Object() {PlatformID.Win32NT, 5, 1, "Windows XP"},
            New Object() {PlatformID.Win32NT, 5, 2, "Windows 2003"},
            New Object() {PlatformID.Win32NT, 5, 3, "Onbekend"},
            New Object() {PlatformID.Win32NT, 6, 0, "Windows Vista / Windows Server 2008"},
            New Object() {PlatformID.Win32NT, 6, 1, "Windows 7 / Windows Server 2008 R2"},
            New Object() {PlatformID.Win32NT, 6, 2, "Onbekend"},
            New Object() {PlatformID.Win32NT, 10, 0, "Onbekend"},
            New Object() {PlatformID.WinCE, 5, 0, "Windows CE"},
            New Object() {PlatformID.MacOSX, 10, 0, Nothing}}
        Dim names As New List(Of String)
        Using form As New Form1()
            For Each c In cases
                ' One form serves every row, so GetOSVersion must read the OS version at each
                ' call, not only at construction.
                WithOS(c(0), New Version(c(1), c(2)), "", Sub() names.Add(form.GetOSVersion()))
            Next
        End Using
        ' CStr keeps Nothing as Nothing, so the MacOSX row matches a Nothing result.
        Assert.Equal(cases.Select(Function(c) CStr(c(3))), names)
    End Sub
End Class
