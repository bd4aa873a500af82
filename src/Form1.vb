''' <summary>
''' Runs a small installer window. At load it settles the source folder, copies two XML files into
''' fixed Program Files locations and reads settings from setup.ini. It then branches on
''' getItineraryWizardVersion(). For 31 and for unmatched values it installs and exits at once. For
''' 22 and 30 it backs up the current folder, loads company data into the shared arrays arrDBValue
''' and arrDBValueARow, installs, and enlarges the form so those fields can be edited; btnOK_Click
''' then writes them back to the Company table and ends the process.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window starts as a small progress-only box and grows to 665 by 515 only when the
        ' company panel is shown.
        Me.Width = 246
        Me.Height = 86
        Me.Visible = True
        pbar.Visible = True

        ' Example: appPath "D:" with a D:\Source folder and D:\Galileo_Desktop_Setup.exe present
        ' becomes D:\Source\Plugin\ItineraryWizard. With no Source folder it becomes
        ' D:\ItineraryWizard. With Source present but no exe, appPath is left unchanged.
        If Not IO.Directory.Exists(appPath & "\Source") Then
            appPath = appPath & "\ItineraryWizard"
        ElseIf IO.File.Exists(appPath & "\Galileo_Desktop_Setup.exe") Then
            appPath = appPath & "\Source\Plugin\ItineraryWizard"
        End If

        ' Both paths are built after appPath is settled, so the XML sources follow the chosen
        ' folder.
        smpPath = appPath & "\xml\" & FILESMP
        dflPath = appPath & "\xml\" & FILEDFL

        smpDest = getProgramFilesPath() + "\Travelport\Smartpoint\" + FILESMP
        dflDest = getProgramFilesPath() + "\Common Files\Galileo International Shared\Uta\DFL\" + FILEDFL

        isCopy = ReadIni(appPath & "\setup.ini", "setup", "isCopy", "")
        setupFile = ReadIni(appPath & "\setup.ini", "setup", "setupFile", "")
        destination = ReadIni(appPath & "\setup.ini", "setup", "destination", "")
        addImage = ReadIni(appPath & "\setup.ini", "setup", "addImage", "")

        removetestPath()

        pbar.Value = 15
        closePrintWizard()

        ' Overwrite is on, so existing files at smpDest and dflDest are replaced. A missing source
        ' makes CopyFile throw before any version branch runs.
        FileIO.FileSystem.CopyFile(smpPath, smpDest, True)
        FileIO.FileSystem.CopyFile(dflPath, dflDest, True)

        pbar.Value = 20

        ' Each ElseIf calls getItineraryWizardVersion() again rather than reusing one result.
        If getItineraryWizardVersion() = 22 Then
            Call removeBackPath()
            pbar.Value = 25
            ' The old backup is removed before the current folder is renamed into its place.
            ' Company data is read after that and before installItineraryWizard.
            Call renameCurrPath2BackPath()
            pbar.Value = 35
            Call selectCompanyFromDB()
            pbar.Value = 45
            Call installItineraryWizard()
            pbar.Value = 70
            pbar.Visible = False
            Panel1.Visible = True
            Me.Width = 665
            Me.Height = 515
            ' Indexes 0 to 9 map one-to-one onto these text boxes, and btnOK_Click reads them back
            ' in the same order.
            cmp_cname.Text = arrDBValue(0)
            cmp_ename.Text = arrDBValue(1)
            cmp_tel1.Text = arrDBValue(2)
            cmp_tel2.Text = arrDBValue(3)
            cmp_fax.Text = arrDBValue(4)
            cmp_cads.Text = arrDBValue(5)
            cmp_eads.Text = arrDBValue(6)
            cmp_cman.Text = arrDBValue(7)
            cmp_eman.Text = arrDBValue(8)
            cmp_email.Text = arrDBValue(9)
        ElseIf getItineraryWizardVersion() = 30 Then
            Call removeBackPath()
            pbar.Value = 25
            Call renameCurrPath2BackPath()
            pbar.Value = 35
            Call selectCompanyFromDB()
            Call selectCompanyFromDBARow()
            pbar.Value = 45
            Call installItineraryWizard()
            pbar.Value = 70
            pbar.Visible = False
            Panel1.Visible = True
            Me.Width = 665
            Me.Height = 515
            cmp_cname.Text = arrDBValue(0)
            cmp_ename.Text = arrDBValue(1)
            cmp_tel1.Text = arrDBValue(2)
            cmp_tel2.Text = arrDBValue(3)
            cmp_fax.Text = arrDBValue(4)
            cmp_cads.Text = arrDBValue(5)
            cmp_eads.Text = arrDBValue(6)
            cmp_cman.Text = arrDBValue(7)
            cmp_eman.Text = arrDBValue(8)
            cmp_email.Text = arrDBValue(9)
            ' Only the 30 path fills the three extra address boxes, from arrDBValueARow.
            cmp_eads1.Text = arrDBValueARow(0)
            cmp_eads2.Text = arrDBValueARow(1)
            cmp_eads3.Text = arrDBValueARow(2)
        ElseIf getItineraryWizardVersion() = 31 Then
            Call removeBackPath()
            pbar.Value = 25
            Call relocateItwzPath()
            pbar.Value = 50
            Call installItineraryWizard()
            pbar.Value = 75

            ' After installing, the database at pathDB replaces sys.mdb under PATHITWZ. The
            ' process then exits without showing the edit panel.
            FileIO.FileSystem.CopyFile(pathDB, PATHITWZ & "\Data\sys.mdb", True)
            pbar.Value = 100
            Environment.Exit(0)
        Else
            pbar.Value = 50
            Call installItineraryWizard()
            pbar.Value = 100
            Environment.Exit(0)
        End If
    End Sub

    ''' <summary>
    ''' OK, Cancel and FormClosing all run this handler, so every way of leaving the form saves the
    ''' fields for versions 22 and 31 and then exits. For any other version nothing is saved.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnCancel.Click, Me.FormClosing
        If getItineraryWizardVersion() = 22 Then
            arrDBValue(0) = cmp_cname.Text
            arrDBValue(1) = cmp_ename.Text
            arrDBValue(2) = cmp_tel1.Text
            arrDBValue(3) = cmp_tel2.Text
            arrDBValue(4) = cmp_fax.Text
            arrDBValue(5) = cmp_cads.Text
            arrDBValue(6) = cmp_eads.Text
            arrDBValue(7) = cmp_cman.Text
            arrDBValue(8) = cmp_eman.Text
            arrDBValue(9) = cmp_email.Text

            ' The old logo path is remapped. It is written back only if arrCol reaches index 10.
            If arrDBValue(10) = "C:\fp\PrintWizard\LOGO.bmp" Then arrDBValue(10) = "C:\fp\Itwz\logo.bmp"

            conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PATHITWZ & "\Data\sys.mdb; Persist Security Info=False")

            conn.Open()

            ' A failed UPDATE still closes the connection.
            Try
                For i = 0 To arrCol.Length - 1
                    ' The column name is joined into the SQL text and the value is passed as a
                    ' positional parameter. With no WHERE clause, every row of Company is set.
                    sqlCmd = New OleDb.OleDbCommand("UPDATE Company SET " & arrCol(i) & " = ?", conn)
                    ' A Nothing entry is sent as an empty string rather than as a missing value.
                    sqlCmd.Parameters.AddWithValue("@value", If(arrDBValue(i), ""))
                    sqlCmd.ExecuteNonQuery()
                Next
            Finally
                conn.Close()
            End Try
        ElseIf getItineraryWizardVersion() = 31 Then
            arrDBValue(0) = cmp_cname.Text
            arrDBValue(1) = cmp_ename.Text
            arrDBValue(2) = cmp_tel1.Text
            arrDBValue(3) = cmp_tel2.Text
            arrDBValue(4) = cmp_fax.Text
            arrDBValue(5) = cmp_cads.Text
            arrDBValue(6) = cmp_eads.Text
            arrDBValue(7) = cmp_cman.Text
            arrDBValue(8) = cmp_eman.Text
            arrDBValue(9) = cmp_email.Text

            arrDBValueARow(0) = cmp_eads1.Text
            arrDBValueARow(1) = cmp_eads2.Text
            arrDBValueARow(2) = cmp_eads3.Text

            If arrDBValue(10) = "C:\fp\PrintWizard\LOGO.bmp" Then arrDBValue(10) = "C:\fp\Itwz\logo.bmp"

            conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PATHITWZ & "\Data\sys.mdb; Persist Security Info=False")

            conn.Open()

            Try
                For i = 0 To arrCol.Length - 1
                    sqlCmd = New OleDb.OleDbCommand("UPDATE Company SET " & arrCol(i) & " = ?", conn)
                    sqlCmd.Parameters.AddWithValue("@value", If(arrDBValue(i), ""))
                    sqlCmd.ExecuteNonQuery()
                Next

                ' This loop pairs arrColARow(i) with arrDBValueARow(i) by index, so the two arrays
                ' must stay the same length and in the same order.
                For i = 0 To arrColARow.Length - 1
                    sqlCmd = New OleDb.OleDbCommand("UPDATE Company SET " & arrColARow(i) & " = ?", conn)
                    sqlCmd.Parameters.AddWithValue("@value", If(arrDBValueARow(i), ""))
                    sqlCmd.ExecuteNonQuery()
                Next
            Finally
                conn.Close()
            End Try

        End If

        pbar.Value = 100
        ' Environment.Exit ends the process directly, so the form never finishes its normal close.
        Environment.Exit(0)
    End Sub
End Class
