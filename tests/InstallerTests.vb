''' <summary>
''' The installer's jobs as a user runs them: the built exe in a sandbox folder under Mono, SystemDrive and
''' ProgramFiles in the sandbox, the form driven with xdotool. Run under xvfb-run, as the README says.
''' </summary>
Public Class InstallerTests
    Implements IDisposable

    ' The Company columns of 3.x; 2.2 has no address rows.
    Private Const COLS30 As String = "cmp_cname, cmp_ename, cmp_tel1, cmp_tel2, cmp_fax, cmp_cads, cmp_eads, cmp_eads1, cmp_eads2, cmp_eads3, cmp_cman, cmp_eman, cmp_email, cmp_logo"
    Private Const COLS22 As String = "cmp_cname, cmp_ename, cmp_tel1, cmp_tel2, cmp_fax, cmp_cads, cmp_eads, cmp_cman, cmp_eman, cmp_email, cmp_logo"

    Private binPath As String = AppDomain.CurrentDomain.BaseDirectory
    Private sandbox As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private fp As String = sandbox & "/c/fp"

    <Fact>
    Public Sub startOpensTheForm()
        ' The setup holds until the file go exists, so the form is seen while Form1_Load installs.
        Call layOut("/ItineraryWizard")
        IO.File.WriteAllText(sandbox & "/ItineraryWizard/hold.sh", "#!/bin/sh" & vbLf & "while [ ! -e go ]; do sleep 0.1; done" & vbLf)
        Call Process.Start("chmod", "+x " & sandbox & "/ItineraryWizard/hold.sh").WaitForExit()
        IO.File.WriteAllText(sandbox & "/ItineraryWizard/setup.ini", "[setup]" & vbLf & "setupFile=hold.sh" & vbLf)
        Dim installer As Process = startInstaller()

        Assert.NotEqual("", xdotool("search --sync --name TravelportInstaller"))
        IO.File.WriteAllText(sandbox & "/go", "")
        Assert.Equal(0, waitExit(installer))
    End Sub

    <Fact>
    Public Sub freshInstall()
        Call layOut("/ItineraryWizard")
        IO.Directory.CreateDirectory(fp & "/test/old")
        IO.File.Copy("/bin/sleep", sandbox & "/PrintWizard")
        Dim printWizard As Process = Process.Start(sandbox & "/PrintWizard", "300")

        Assert.Equal(0, runInstaller())
        Assert.True(printWizard.WaitForExit(1000))
        Assert.False(IO.Directory.Exists(fp & "/test"))
        Assert.Equal(IO.File.ReadAllText(binPath & "/xml/ItineraryWizard.xml"), IO.File.ReadAllText(sandbox & "/pf/Travelport/Smartpoint/ItineraryWizard.xml"))
        Assert.Equal(IO.File.ReadAllText(binPath & "/xml/ItineraryWizard.dfl"), IO.File.ReadAllText(sandbox & "/pf/Common Files/Galileo International Shared/Uta/DFL/ItineraryWizard.dfl"))
        Assert.Equal(New String("|"c, 13), readCompany(fp & "/Itwz/Data/sys.mdb"))
    End Sub

    <Fact>
    Public Sub packageLayouts()
        ' With Source and the Galileo setup, the package is deeper.
        Call layOut("/Source/Plugin/ItineraryWizard")
        IO.File.WriteAllText(sandbox & "/Galileo_Desktop_Setup.exe", "")
        Assert.Equal(0, runInstaller())
        Assert.True(IO.File.Exists(fp & "/Itwz/PrintWizard.exe"))

        ' With Source alone, the package is the exe's own folder.
        IO.File.Delete(sandbox & "/Galileo_Desktop_Setup.exe")
        IO.Directory.Delete(sandbox & "/Source/Plugin", True)
        IO.Directory.Delete(fp, True)
        Call layOut("")
        Assert.Equal(0, runInstaller())
        Assert.True(IO.File.Exists(fp & "/Itwz/PrintWizard.exe"))
    End Sub

    <Fact>
    Public Sub copyInstallWithImage()
        ' isCopy 1 copies the package folder setupFile to destination and runs nothing.
        Call layOut("/ItineraryWizard")
        IO.Directory.CreateDirectory(sandbox & "/ItineraryWizard/files")
        IO.File.WriteAllText(sandbox & "/ItineraryWizard/files/a.txt", "a")
        IO.File.WriteAllText(sandbox & "/ItineraryWizard/logo.bmp", "logo")
        IO.File.WriteAllText(sandbox & "/ItineraryWizard/setup.ini", "[setup]" & vbLf & "isCopy=1" & vbLf & "setupFile=files" & vbLf &
                             "destination=" & sandbox & "/dest" & vbLf & "addImage=logo.bmp" & vbLf)

        Assert.Equal(0, runInstaller())
        Assert.Equal("a", IO.File.ReadAllText(sandbox & "/dest/a.txt"))
        Assert.Equal("logo", IO.File.ReadAllText(fp & "/Itwz/logo.bmp"))
        Assert.False(IO.File.Exists(fp & "/Itwz/PrintWizard.exe"))
    End Sub

    <Fact>
    Public Sub readIniRules()
        Dim ini As String = sandbox & "/setup.ini"
        IO.Directory.CreateDirectory(sandbox)
        IO.File.WriteAllText(ini, "[other]" & vbLf & "isCopy=2" & vbLf & "[Setup]" & vbLf & " ISCOPY = 1 " & vbLf & "setupFile=a=b" & vbLf)

        ' Section and key match in any case; a key of another section is not taken.
        Assert.Equal("1", Module1.ReadIni(ini, "setup", "isCopy", "x"))
        Assert.Equal("a=b", Module1.ReadIni(ini, "setup", "setupFile", "x"))
        ' The default for a missing key, section or file.
        Assert.Equal("x", Module1.ReadIni(ini, "setup", "addImage", "x"))
        Assert.Equal("x", Module1.ReadIni(ini, "none", "isCopy", "x"))
        Assert.Equal("x", Module1.ReadIni(sandbox & "/none.ini", "setup", "isCopy", "x"))
    End Sub

    <Fact>
    Public Sub upgradeFrom22()
        Assert.Equal("cname|Beta|tel1|tel2|fax|cads|eads||||cman|eman|email|C:\fp\Itwz\logo.bmp", upgradeThroughForm(fp & "/PrintWizard", "2.2.0.0", COLS22))
        Assert.False(IO.Directory.Exists(fp & "/PrintWizard"))
    End Sub

    <Fact>
    Public Sub upgradeFrom30()
        Assert.Equal("cname|Beta|tel1|tel2|fax|cads|eads|eads1|eads2|eads3|cman|eman|email|C:\fp\Itwz\logo.bmp", upgradeThroughForm(fp & "/Itwz", "3.0.0.0", COLS30))
    End Sub

    <Fact>
    Public Sub upgradeFrom31()
        Call layOut("/ItineraryWizard")
        Call oldInstall(fp & "/Itwz", "3.1.0.0", COLS30)
        IO.Directory.CreateDirectory(fp & "/Itwz_bak/stale")

        Assert.Equal(0, runInstaller())
        Assert.False(IO.Directory.Exists(fp & "/Itwz_bak/stale"))
        Assert.True(IO.File.Exists(fp & "/Itwz_bak/PrintWizard.exe"))
        Assert.True(IO.File.Exists(fp & "/Itwz/PrintWizard.exe"))
        Assert.Equal("cname|ename|tel1|tel2|fax|cads|eads|eads1|eads2|eads3|cman|eman|email|C:\fp\PrintWizard\LOGO.bmp", readCompany(fp & "/Itwz/Data/sys.mdb"))
    End Sub

    ' Upgrades the old install in folder through the form: Beta typed into the focused field, then OK.
    ' Returns the new install's Company row.
    Private Function upgradeThroughForm(ByVal folder As String, ByVal version As String, ByVal columns As String) As String
        Call layOut("/ItineraryWizard")
        Call oldInstall(folder, version, columns)
        Dim installer As Process = startInstaller()

        ' Mono maps the window once Form1_Load has filled the form.
        Dim window As String = xdotool("search --sync --onlyvisible --name TravelportInstaller").Split()(0)
        Call xdotool("windowfocus " & window & " type --delay 50 Beta")
        Call xdotool("key --delay 50 " & String.Join(" ", Enumerable.Repeat("Tab", 13)) & " space")
        Assert.Equal(0, waitExit(installer))
        Assert.True(IO.File.Exists(fp & "/Itwz_bak/Data/sys.mdb"))
        Return readCompany(fp & "/Itwz/Data/sys.mdb")
    End Function

    ' The installer in the sandbox, the stand-in package in its folder pkg.
    Private Sub layOut(ByVal pkg As String)
        IO.Directory.CreateDirectory(sandbox & pkg & "/xml")
        For Each file In IO.Directory.GetFiles(binPath)
            Dim name As String = IO.Path.GetFileName(file)
            If name.StartsWith("TravelportInstaller.exe") OrElse name.StartsWith("System.") OrElse name = "OleDb.dll" Then IO.File.Copy(file, sandbox & "/" & name, True)
        Next
        For Each name In {"setup.ini", "ItineraryWizardSetup.exe", "xml/ItineraryWizard.xml", "xml/ItineraryWizard.dfl"}
            IO.File.Copy(binPath & "/" & name, sandbox & pkg & "/" & name, True)
        Next
    End Sub

    ' An earlier install in folder: PrintWizard.exe of that file version, and a Company row whose columns
    ' hold their own names, the logo the 2.2 path.
    Private Sub oldInstall(ByVal folder As String, ByVal version As String, ByVal columns As String)
        IO.Directory.CreateDirectory(folder & "/Data")
        Dim exe As AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("PrintWizard"), AssemblyBuilderAccess.Save, folder)
        exe.SetCustomAttribute(New CustomAttributeBuilder(GetType(AssemblyFileVersionAttribute).GetConstructor({GetType(String)}), {version}))
        exe.DefineVersionInfoResource()
        exe.DefineDynamicModule("PrintWizard.exe", "PrintWizard.exe")
        exe.Save("PrintWizard.exe")

        Using conn As New SqliteConnection("Data Source=" & folder & "/Data/sys.mdb")
            conn.Open()
            Call New SqliteCommand("CREATE TABLE Company (" & columns & ")", conn).ExecuteNonQuery()
            Dim insert As New SqliteCommand("INSERT INTO Company VALUES (" & String.Join(", ", columns.Split(","c).Select(Function(c) "?")) & ")", conn)
            For Each column In columns.Split(","c)
                insert.Parameters.AddWithValue(Nothing, If(column.EndsWith("logo"), "C:\fp\PrintWizard\LOGO.bmp", column.Trim().Substring(4)))
            Next
            insert.ExecuteNonQuery()
        End Using
    End Sub

    ' The Company row of a database, its values joined by |.
    Private Function readCompany(ByVal file As String) As String
        Using conn As New SqliteConnection("Data Source=" & file)
            conn.Open()
            Dim reader = New SqliteCommand("SELECT * FROM Company", conn).ExecuteReader()
            reader.Read()
            Return String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader(i).ToString()))
        End Using
    End Function

    Private Function startInstaller() As Process
        Dim info As New ProcessStartInfo(sandbox & "/TravelportInstaller.exe") With {.UseShellExecute = False, .WorkingDirectory = sandbox}
        info.EnvironmentVariables("SystemDrive") = sandbox & "/c"
        info.EnvironmentVariables("ProgramFiles") = sandbox & "/pf"
        Return Process.Start(info)
    End Function

    Private Function runInstaller() As Integer
        Return waitExit(startInstaller())
    End Function

    ' The exit code, or -1 when the installer hangs, as it does on an error in Form1_Load.
    Private Function waitExit(ByVal installer As Process) As Integer
        If installer.WaitForExit(60000) Then Return installer.ExitCode
        installer.Kill()
        Return -1
    End Function

    Private Function xdotool(ByVal args As String) As String
        Dim info As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(60000) Then p.Kill()
            Return output.Result
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If IO.Directory.Exists(sandbox) Then IO.Directory.Delete(sandbox, True)
    End Sub
End Class
