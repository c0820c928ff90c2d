''' <summary>
''' The start: does the part of the program's shell that the libraries expect. It makes the two
''' databases from db/ when they are absent, opens connSERVER and connPROTAS on them, reads the
''' agency's details (LIC_PARAMS) from LIC_PARAMS.INI and shows the MDI window, from whose menu (or
''' from the PART argument) each library's entry class is called.
''' PROTNET.exe [PART [ASFYSAE]]
''' </summary>
Public Module PROTNET_SHELL
    Public connSERVER As New ADODB.Connection
    Public connPROTAS As New ADODB.Connection
    Public ASFYSAE As Short = 1163
    Public MainWindow As Form

    Public Sub Main(ByVal args As String())
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        If args.Length > 1 Then ASFYSAE = CShort(args(1))
        Make_Databases(Dir, ASFYSAE.ToString)
        connSERVER.Open("Data Source=" & Path.Combine(Dir, "SERVER.db"))
        connPROTAS.Open("Data Source=" & Path.Combine(Dir, ASFYSAE & ".PRT"))
        Application.EnableVisualStyles()
        MainWindow = New frm_PROTNET
        If args.Length > 0 Then AddHandler MainWindow.Shown, Sub() Open_Part(args(0))
        Application.Run(MainWindow)
    End Sub

    ''' <summary>Makes folder/SERVER.db from db/server/*.sql and folder/ASFYSAE.PRT from db/prt/*.sql, each when absent.</summary>
    Public Sub Make_Databases(ByVal folder As String, ByVal ASFYSAE As String)
        Dim sqlDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db")
        Make_Database(Path.Combine(folder, "SERVER.db"), Path.Combine(sqlDir, "server"))
        Make_Database(Path.Combine(folder, ASFYSAE & ".PRT"), Path.Combine(sqlDir, "prt"))
    End Sub

    Private Sub Make_Database(ByVal dbFile As String, ByVal sqlDir As String)
        If File.Exists(dbFile) Then Exit Sub
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & dbFile)
            conn.Open()
            Dim files As String() = Directory.GetFiles(sqlDir, "*.sql")
            Array.Sort(files, StringComparer.Ordinal)
            For Each f As String In files
                Using cmd As New Mono.Data.Sqlite.SqliteCommand(File.ReadAllText(f), conn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>A library's LIC_PARAMS structure filled from LIC_PARAMS.INI (KEY=VALUE lines), field by field.</summary>
    Public Function Lic_Params(Of T As Structure)() As T
        Dim boxed As ValueType = New T
        Dim iniFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LIC_PARAMS.INI")
        For Each line As String In File.ReadAllLines(iniFile)
            Dim eq As Integer = line.IndexOf("="c)
            If eq < 1 Then Continue For
            Dim fld As FieldInfo = GetType(T).GetField(line.Substring(0, eq).Trim)
            If fld IsNot Nothing Then fld.SetValue(boxed, CTypeDynamic(line.Substring(eq + 1).Trim, fld.FieldType))
        Next
        Return CType(boxed, T)
    End Function

    ''' <summary>Calls the entry class of one part, as an MDI child of the main window.</summary>
    Public Sub Open_Part(ByVal part As String)
        Select Case part
            Case "005"
                Call New ZENDEVIK.ZENDEVIK_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, IsMdiChild:=True)
            Case "005P"
                Dim clip As String = ""
                Call New ZENDEVIK.ZENDEVIK_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, IsMdiChild:=False, parClipboard:=clip)
                MsgBox("Κωδικός Πελάτη: " & clip)
            Case "002"
                Call New CALRARIA.CALVOVAN3_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), True)
            Case "002P"
                Call New CALRARIA.CALVOVAN3_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), True, "", 0, True)
            Case "003"
                Call New PRITARA.PRITARA_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of PRITARA.PRITARA_CLASS.LIC_PARAMS)(), True)
            Case "004"
                Call New CALVOVAN04.CALVOVAN04_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), True)
            Case "007"
                Call New TALVEFEN.TALVEFEN_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), 0, True)
            Case "008"
                Call New SYSARIX.SYSARIX_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), True)
            Case "010"
                Call New EVVAVIO.EVVAVIO_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), 0, True)
            Case "010P"
                Call New EVVAVIO.EVVAVIO_CLASS().Show_Form(connSERVER, connPROTAS, MainWindow, ASFYSAE, Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), 1, True)
            Case Else
                MsgBox("PROTNET: no part " & part)
        End Select
    End Sub
End Module
