Module Module1

    ' The folder of the running exe; Form1_Load moves it into the package folder.
    Public appPath As String = Application.StartupPath

    ' The two plug-in files in the package's xml folder, and where they come from and go.
    Public Const FILESMP As String = "ItineraryWizard.xml"
    Public Const FILEDFL As String = "ItineraryWizard.dfl"
    Public smpPath As String
    Public dflPath As String
    Public smpDest As String
    Public dflDest As String

    ' The [setup] keys of the package's setup.ini.
    Public isCopy As String
    Public setupFile As String
    Public destination As String
    Public addImage As String

    ' The fixed folders stand under %SystemDrive%\fp (C:\fp on Windows).
    Public ReadOnly PATHITWZ As String = Environment.GetEnvironmentVariable("SystemDrive") & "\fp\Itwz"
    Private ReadOnly PATHPRWZ As String = Environment.GetEnvironmentVariable("SystemDrive") & "\fp\PrintWizard"
    Private ReadOnly PATHBAK As String = Environment.GetEnvironmentVariable("SystemDrive") & "\fp\Itwz_bak"
    Private ReadOnly PATHTEST As String = Environment.GetEnvironmentVariable("SystemDrive") & "\fp\test"

    ' The old database, and the Company columns in the order of Form1's indexes.
    Public pathDB As String
    Public arrCol() As String = {"cmp_cname", "cmp_ename", "cmp_tel1", "cmp_tel2", "cmp_fax", "cmp_cads", "cmp_eads", "cmp_cman", "cmp_eman", "cmp_email", "cmp_logo"}
    Public arrColARow() As String = {"cmp_eads1", "cmp_eads2", "cmp_eads3"}
    Public arrDBValue(10) As String
    Public arrDBValueARow(2) As String
    Public conn As OleDb.OleDbConnection
    Public sqlCmd As OleDb.OleDbCommand

    Public Function getProgramFilesPath() As String
        ' A 32-bit program on 64-bit Windows has ProgramFiles(x86).
        getProgramFilesPath = Environment.GetEnvironmentVariable("ProgramFiles(x86)")
        If getProgramFilesPath = "" Then getProgramFilesPath = Environment.GetEnvironmentVariable("ProgramFiles")
    End Function

    ''' <summary>
    ''' The value of key under [section] of an ini file; def when the file, the section or the key
    ''' is missing.
    ''' </summary>
    Public Function ReadIni(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
        Dim inSection As Boolean = False
        If IO.File.Exists(file) Then
            For Each line As String In IO.File.ReadAllLines(file)
                line = line.Trim()
                If line.StartsWith("[") Then
                    inSection = String.Compare(line.Trim("["c, "]"c), section, True) = 0
                ElseIf inSection AndAlso line.Contains("=") Then
                    If String.Compare(line.Split("="c)(0).Trim(), key, True) = 0 Then Return line.Substring(line.IndexOf("=") + 1).Trim()
                End If
            Next
        End If
        Return def
    End Function

    Public Sub removetestPath()
        If IO.Directory.Exists(PATHTEST) Then IO.Directory.Delete(PATHTEST, True)
    End Sub

    ' Its files are replaced, so a running PrintWizard must end first.
    Public Sub closePrintWizard()
        For Each p As Process In Process.GetProcessesByName("PrintWizard")
            p.Kill()
            p.WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' The file version of the installed PrintWizard.exe as major*10+minor (3.1 gives 31), 0 when
    ''' none is installed. It reads the disk each time.
    ''' </summary>
    Public Function getItineraryWizardVersion() As Integer
        Dim exe As String = PATHITWZ & "\PrintWizard.exe"
        If Not IO.File.Exists(exe) Then exe = PATHPRWZ & "\PrintWizard.exe"
        If Not IO.File.Exists(exe) Then Return 0
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(exe)
        Return info.FileMajorPart * 10 + info.FileMinorPart
    End Function

    Public Sub removeBackPath()
        If IO.Directory.Exists(PATHBAK) Then IO.Directory.Delete(PATHBAK, True)
    End Sub

    ' 2.2 is installed in its own folder, 3.0 in PATHITWZ.
    Public Sub renameCurrPath2BackPath()
        If getItineraryWizardVersion() = 22 Then
            IO.Directory.Move(PATHPRWZ, PATHBAK)
        Else
            IO.Directory.Move(PATHITWZ, PATHBAK)
        End If
        pathDB = PATHBAK & "\Data\sys.mdb"
    End Sub

    ' 3.1 keeps its database: Form1_Load copies pathDB into the new install.
    Public Sub relocateItwzPath()
        IO.Directory.Move(PATHITWZ, PATHBAK)
        pathDB = PATHBAK & "\Data\sys.mdb"
    End Sub

    Public Sub selectCompanyFromDB()
        Call selectCompany(arrCol, arrDBValue)
    End Sub

    Public Sub selectCompanyFromDBARow()
        Call selectCompany(arrColARow, arrDBValueARow)
    End Sub

    ' Reads the columns of the first Company row of pathDB into values; a failed read still closes pathDB.
    Private Sub selectCompany(ByVal columns() As String, ByVal values() As String)
        conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathDB & "; Persist Security Info=False")
        conn.Open()
        Try
            sqlCmd = New OleDb.OleDbCommand("SELECT " & String.Join(", ", columns) & " FROM Company", conn)
            Dim reader = sqlCmd.ExecuteReader()
            If reader.Read() Then
                For i = 0 To columns.Length - 1
                    values(i) = reader(i).ToString()
                Next
            End If
            reader.Close()
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' With isCopy 1 the package folder setupFile is copied to destination, else setupFile runs.
    ''' addImage, where set, is the logo that btnOK_Click points the database at.
    ''' </summary>
    Public Sub installItineraryWizard()
        If isCopy = "1" Then
            FileIO.FileSystem.CopyDirectory(appPath & "\" & setupFile, destination, True)
        Else
            Process.Start(appPath & "\" & setupFile).WaitForExit()
        End If
        If addImage <> "" Then FileIO.FileSystem.CopyFile(appPath & "\" & addImage, PATHITWZ & "\" & addImage, True)
    End Sub

End Module
