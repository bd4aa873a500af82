' Stand-in for the ItineraryWizard 3.1 setup program, which can't be had here. It lays out what the installer
' reads: %SystemDrive%\fp\Itwz with PrintWizard.exe (a copy of itself, file version 3.1) and Data\sys.mdb, a
' Company table of 14 columns with one empty row, made through the OleDb stand-in.
Module Setup

    Sub Main()
        Dim path As String = Environment.GetEnvironmentVariable("SystemDrive") & "\fp\Itwz"
        IO.Directory.CreateDirectory(path & "\Data")
        IO.File.Copy(Reflection.Assembly.GetExecutingAssembly().Location, path & "\PrintWizard.exe", True)
        IO.File.Delete(path & "\Data\sys.mdb")

        Dim conn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path & "\Data\sys.mdb")
        conn.Open()
        Call New OleDb.OleDbCommand("CREATE TABLE Company (cmp_cname TEXT, cmp_ename TEXT, cmp_tel1 TEXT, cmp_tel2 TEXT, cmp_fax TEXT, cmp_cads TEXT, cmp_eads TEXT, " &
                                    "cmp_eads1 TEXT, cmp_eads2 TEXT, cmp_eads3 TEXT, cmp_cman TEXT, cmp_eman TEXT, cmp_email TEXT, cmp_logo TEXT)", conn).ExecuteNonQuery()
        Call New OleDb.OleDbCommand("INSERT INTO Company (cmp_cname) VALUES (NULL)", conn).ExecuteNonQuery()
        conn.Close()
    End Sub

End Module
