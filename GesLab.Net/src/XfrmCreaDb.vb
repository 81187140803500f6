' Creates the program's SQL Server database and its tables, then closes the form. The load handler
' only shows a waiting message and starts Timer1. The first tick stops the timer and runs
' Aggiornadb. Aggiornadb calls ImpostaPercorso, which reads the folder of the master data file
' into the shared field PercorsoSql. It then calls CreaDb, which creates dbGesLab in that folder,
' and the program ends if either step fails. After that, batches sent one by one through
' CreaTabella create 34 tables and seed three of them; each batch has its own connection and error
' message, so one failure does not stop the later batches.
Imports Media.Base.Framework

Public Class XfrmCreaDb
    ''' <summary>
    ''' Folder of the master data file. ImpostaPercorso writes it and CreaDb splices it into the
    ''' CREATE DATABASE file names. When set from the server row it ends with a backslash. An empty
    ''' value means no folder was obtained, and Aggiornadb then ends the program before CreaDb runs.
    ''' </summary>
    Dim PercorsoSql As String
    Private Sub frmCreaDb_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor is set before any database work. The work itself runs later in
        ' Timer1_Tick on the same UI thread, so the form stays unresponsive until Aggiornadb
        ' returns.
        Me.Cursor = Cursors.WaitCursor
        lbl.Text = "Creazione Database Ges.Lab."
        'visualizzo le operazioni che avvengono durante la creazione del database
        lstOperazioni.Items.Add("Attendere prego.... ")
        ' Refresh repaints the list at once. Without it the first message might not be painted
        ' before the synchronous database calls keep the message loop from running.
        lstOperazioni.Refresh()
        ' The work is deferred to the first Timer1 tick, 10000 ms after load. This lets the form
        ' and bridator first message appear before the UI thread is busy with the database calls.
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Runs one SQL batch of any kind (CREATE TABLE with defaults, or INSERTs) on a new connection
    ''' built from GetConnectionString. Before running it, the method adds nomeTabella to
    ''' lstOperazioni and advances prgBar. Errors are caught and passed to Messaggi.Errore with the
    ''' name, and the method returns normally. The caller therefore cannot tell success from failure
    ''' and simply goes on to its next batch.
    ''' </summary>
    Private Sub CreaTabella(qrysql As String, nomeTabella As String)
        Dim sqlConnection1 As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand

        ' Nothing compares equal to "" for a VB String, so a Nothing argument also takes this
        ' early exit, with no list entry and no progress step.
        If qrysql = "" Then
            Exit Sub
        Else
            ' The entry is added before the batch runs, so it appears even when the batch then
            ' fails. Insert-only batches also produce a "Creazione della tabella" line under the
            ' name they are given.
            lstOperazioni.Items.Add("Creazione della tabella " & nomeTabella.ToString())
            lstOperazioni.Refresh()
            ' The designer leaves prgBar at bridator defaults of 0 to 100 with step 10. The bar is
            ' therefore full after the tenth of the 37 calls made by Aggiornadb, and further steps
            ' stay at Maximum.
            prgBar.PerformStep()
            ' Open is inside the Try here, unlike in ImpostaPercorso. A connection failure is
            ' therefore reported for this one table, and Aggiornadb still goes on to the remaining
            ' batches.
            Try
                sqlConnection1.Open()
                ' 300 seconds, against the SqlCommand default of 30, so a slow server does not
                ' cancel a single DDL or INSERT batch early.
                cmd.CommandTimeout = 300
                cmd.CommandType = CommandType.Text
                cmd.Connection = sqlConnection1
                cmd.CommandText = qrysql
                ' The whole string goes to the server as one batch, and its statements run in
                ' order under autocommit. If a later statement in the batch raises an error,
                ' statements already completed, such as the CREATE TABLE before an ALTER TABLE
                ' default, stay applied.
                cmd.ExecuteNonQuery()
                ' The connection is closed here and again in Finally. This is harmless, because
                ' Close on an already closed SqlConnection does nothing.
                sqlConnection1.Close()
            Catch ex As Exception
                ' The text joins the table name and the server message. When the call returns,
                ' control goes back to Aggiornadb, which sends the next batch.
                Messaggi.Errore("Errore in fase di creazione tabella: " & nomeTabella & vbCrLf & ex.Message, "Attenzione!")
            Finally
                sqlConnection1.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds one batch that creates dbGesLab and sets its database options, and runs it on the
    ''' server reached through MasterConnectionString. Returns True only when ExecuteNonQuery
    ''' completes without an exception. Any failure is shown through Messaggi.Errore and returns
    ''' False, which makes Aggiornadb end the program before any table is created.
    ''' </summary>
    Private Function CreaDb() As Boolean
        Dim sqlConnection1 As New SqlClient.SqlConnection(MasterConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        Dim strSql As String = ""

        ' USE [master] makes the batch independent of the initial database named in
        ' MasterConnectionString. CREATE DATABASE and the ALTER DATABASE statements then run from
        ' master.
        strSql = "USE [master];"
        ' CREATE DATABASE fails when a database named dbGesLab already exists on the server.
        ' CreaDb then returns False, so this creation path can succeed only on a server without
        ' that database.
        strSql = strSql + " CREATE DATABASE [dbGesLab] ON  PRIMARY "
        ' The data file starts at 199104 KB, about 194 MB. It grows by 10% of bridator current size, so
        ' the first growth adds about 19 MB.
        strSql = strSql + "( NAME = N'dbGesLab_Data', FILENAME = N'%Percorso%\dbGesLab.mdf' , SIZE = 199104KB , MAXSIZE = UNLIMITED, FILEGROWTH = 10%)"
        strSql = strSql + " LOG ON "
        ' The log file starts at 4835328 KB, which is 4722 MB or about 4.6 GB. It grows in fixed
        ' steps of 1024 KB (1 MB) and is capped at 2048 GB. Its file name carries the same
        ' placeholder as the data file, so both files end up in one folder.
        strSql = strSql + "( NAME = N'dbGesLab_Log', FILENAME = N'%Percorso%\dbGesLab_1.ldf' , SIZE = 4835328KB , MAXSIZE = 2048GB , FILEGROWTH = 1024KB );"
        ' The level is set explicitly, so the new database's T-SQL behaviour follows level 100 and
        ' not the server's default level for new databases.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET COMPATIBILITY_LEVEL = 100;"
        ' Pieces are joined without separating spaces. Every join falls after a closing bracket,
        ' parenthesis, semicolon or quote, so the tokens still stay apart. A new piece that
        ' follows a bare word must bring bridator own leading space.
        strSql = strSql + "IF (1 = FULLTEXTSERVICEPROPERTY('IsFullTextInstalled'))"
        strSql = strSql + "begin"
        ' The enabling call runs only when FULLTEXTSERVICEPROPERTY reports full-text search as
        ' installed. On a server without it the IF skips the EXEC and the rest of the batch still
        ' runs.
        strSql = strSql + " EXEC [dbGesLab].[dbo].[sp_fulltext_database] @action = 'enable'"
        strSql = strSql + "End;"
        ' The ANSI and QUOTED_IDENTIFIER options set here at database level are defaults that
        ' apply only where a session does not set its own. The table batches in Aggiornadb set
        ' ANSI_NULLS and QUOTED_IDENTIFIER ON in their session, and those session values are the
        ' ones recorded when each table is created.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET ANSI_NULL_DEFAULT OFF; "
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET ANSI_NULLS OFF;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET ANSI_PADDING OFF;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET ANSI_WARNINGS OFF; "
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET ARITHABORT OFF;"
        ' AUTO_CLOSE OFF keeps the database open after its last connection ends. As a result, each
        ' of the many short connections CreaTabella opens later does not trigger a fresh database
        ' start-up.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET AUTO_CLOSE OFF; "
        ' Automatic creation and synchronous updating of statistics stay on, while
        ' AUTO_UPDATE_STATISTICS_ASYNC is turned off further down. A query that finds stale
        ' statistics therefore waits for the update before it is compiled.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET AUTO_CREATE_STATISTICS ON; "
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET AUTO_SHRINK OFF;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET AUTO_UPDATE_STATISTICS ON; "
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET CURSOR_CLOSE_ON_COMMIT OFF; "
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET CURSOR_DEFAULT  GLOBAL; "
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET CONCAT_NULL_YIELDS_NULL OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET NUMERIC_ROUNDABORT OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET QUOTED_IDENTIFIER OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET RECURSIVE_TRIGGERS OFF ;"
        ' DISABLE_BROKER turns off Service Broker message delivery in this database. Any later
        ' feature that needs the broker must enable it first.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET  DISABLE_BROKER ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET AUTO_UPDATE_STATISTICS_ASYNC OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET DATE_CORRELATION_OPTIMIZATION OFF ;"
        ' TRUSTWORTHY OFF and DB_CHAINING OFF, further down, keep code in this database from using
        ' its owner's rights to reach other databases through impersonation or ownership chains.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET TRUSTWORTHY OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET ALLOW_SNAPSHOT_ISOLATION OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET PARAMETERIZATION SIMPLE ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET READ_COMMITTED_SNAPSHOT OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET HONOR_BROKER_PRIORITY OFF ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET  READ_WRITE ;"
        ' RECOVERY FULL keeps log records until a log backup truncates them. Once the initial 4.6
        ' GB of log is used, the file grows in its 1 MB steps.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET RECOVERY FULL; "
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET  MULTI_USER ;"
        ' PAGE_VERIFY CHECKSUM writes a checksum on each page, which lets the server detect a
        ' damaged page when it is read back.
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET PAGE_VERIFY CHECKSUM  ;"
        strSql = strSql + "ALTER DATABASE [dbGesLab] SET DB_CHAINING OFF ;"
        ' The placeholder includes bridator backslash because PercorsoSql already ends with one. A
        ' count of -1 replaces both occurrences, so the data and log files land in the folder that
        ' holds master. Binary comparison matches the placeholder case-sensitively.
        strSql = Replace(strSql, "%Percorso%\", PercorsoSql, 1, -1, CompareMethod.Binary)

        CreaDb = False
        ' The batch runs in autocommit mode. A statement that fails after CREATE DATABASE has
        ' completed leaves the new database in place while CreaDb still returns False, and a later
        ' run then fails on the existing name.
        Try
            sqlConnection1.Open()
            cmd.CommandType = CommandType.Text
            ' 360 seconds, a little more than the 300 of CreaTabella. This batch allocates the
            ' data file and the log file, about 4916 MB or 4.8 GB together, before ExecuteNonQuery
            ' returns.
            cmd.CommandTimeout = 360
            cmd.Connection = sqlConnection1
            cmd.CommandText = strSql
            cmd.ExecuteNonQuery()
            CreaDb = True
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di creazione db:" & ex.Message, "Attenzione!")
        Finally
            sqlConnection1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Finds the folder holding the master database files and stores it in PercorsoSql for CreaDb.
    ''' Open runs before the Try, so a connection failure is not caught here and reaches the timer
    ''' tick. When no row comes back or reading fails, PercorsoSql is left empty.
    ''' </summary>
    Private Sub ImpostaPercorso()
        ' Connects through MasterConnectionString, the same server CreaDb uses next, so the folder
        ' found belongs to the server where the database will be created.
        Dim sqlConnection1 As New SqlClient.SqlConnection(MasterConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim strSql As String

        ' Cleared first, so each return path that never reaches the Mid assignment leaves the
        ' empty value Aggiornadb tests for, including the no-row and caught-exception paths.
        PercorsoSql = ""
        sqlConnection1.Open()
        ' The master log file has a different logical name, so this filter selects the data file
        ' of master. Only the first row returned is read.
        strSql = "SELECT [name],[physical_name] FROM [master].[sys].[master_files] where name='master'"
        cmd.CommandType = CommandType.Text
        cmd.Connection = sqlConnection1
        cmd.CommandText = strSql
        Try
            reader = cmd.ExecuteReader()
            ' With no row the message is shown and Exit Sub leaves the method. Finally still runs
            ' and closes the reader and the connection, and PercorsoSql stays empty.
            If reader.HasRows = False Then
                Messaggi.Errore("Impossibile continuare! Errore in fase di creazione database. Contattare assistenza.", "Attenzione!")
                Exit Sub
            Else
                ' The result of Read is not checked, because HasRows has already shown that a
                ' first row exists.
                reader.Read()
                ' The folder is the physical path of the master data file, cut just before the
                ' first case-sensitive occurrence of bridator logical name. For C:\SQL\DATA\master.mdf,
                ' InStr finds "master" at 13 and Mid keeps the first 12 characters, giving
                ' C:\SQL\DATA\ with bridator trailing backslash.
                PercorsoSql = Mid(reader("physical_name"), 1, InStr(reader("physical_name"), reader("name")) - 1)
                ' The reader and the connection are closed here and again in Finally. This is
                ' harmless, because Close on an already closed reader or connection does nothing.
                reader.Close()
                sqlConnection1.Close()
            End If

        Catch ex As Exception
            ' Reached, for example, when the physical path does not contain the logical name.
            ' InStr then returns 0, Mid is asked for a length of -1 and throws, and the assignment
            ' never happens, so PercorsoSql stays empty.
            Messaggi.Errore("Attenzione:" & ex.Message, "Attenzione!")
        Finally
            If reader IsNot Nothing Then reader.Close()
            sqlConnection1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the creation once. The timer is stopped before the long synchronous work so no further
    ''' tick can start a second run, and the form closes when Aggiornadb returns. If Aggiornadb
    ''' reaches End, the process stops and Close is never called.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Aggiornadb()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the creation steps in a fixed order. ImpostaPercorso must come before CreaDb, because
    ''' CreaDb builds its file names from PercorsoSql. Each CREATE TABLE batch starts with USE
    ''' [dbGesLab], so it does not depend on the initial database of the GetConnectionString
    ''' connection. The order of the later batches matters only where a seed batch must follow the
    ''' CREATE of its own table.
    ''' </summary>
    Private Sub Aggiornadb()
        Dim strSql As String = ""

        ImpostaPercorso()
        ' End stops the whole process at once. The form is not closed through Close, and no later
        ' code in this class runs.
        If PercorsoSql = "" Then
            End
        End If

        lstOperazioni.Items.Add("Creazione Database in corso...")
        lstOperazioni.Refresh()

        ' False means the database batch raised an error, for example because dbGesLab already
        ' exists. The program then ends before any table batch runs.
        If CreaDb() = False Then
            End
        End If

        'creazione tabella "Licenza "
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        ' Licenza has no identity column and no key, and this method inserts no row into it.
        strSql = strSql + "CREATE TABLE [dbo].[Licenza]("
        strSql = strSql + "[Azienda] [nvarchar](80) NULL,"
        strSql = strSql + "[Indirizzo] [nvarchar](80) NULL,"
        strSql = strSql + "[Cap] [nvarchar](5) NULL,"
        strSql = strSql + "[Comune] [nvarchar](40) NULL,"
        strSql = strSql + "[Pr] [nvarchar](2) NULL,"
        strSql = strSql + "[Piva] [nvarchar](16) NULL,"
        strSql = strSql + "[CodFisc] [nvarchar](16) NULL"
        strSql = strSql + ") ON [PRIMARY];"
        CreaTabella(strSql, "Licenza")

        'creazione tabella "Pazienti"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Pazienti]("
        ' IDENTITY(1,1) numbers rows 1, 2, 3 and so on as they are inserted. Like every table here
        ' except Appuntamenti, Pazienti gets no primary key or unique constraint.
        strSql = strSql + "[idPaziente] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[Nominativo] [nvarchar](100) NULL,"
        strSql = strSql + "[Indirizzo] [nvarchar](100) NULL,"
        strSql = strSql + "[Cap] [nvarchar](5) NULL,"
        strSql = strSql + "[Localita] [nvarchar](50) NULL,"
        strSql = strSql + "[Provincia] [nvarchar](2) NULL,"
        strSql = strSql + "[CFPaziente] [nvarchar](16) NULL,"
        strSql = strSql + "[Telefono] [nvarchar](20) NULL,"
        strSql = strSql + "[DataNascita] [datetime] NULL,"
        strSql = strSql + "[DocumentoIdentita] [nvarchar](30) NULL,"
        strSql = strSql + "[Note] [varchar](max) NULL,"
        strSql = strSql + "[Obsoleto] [bit] NULL"
        ' TEXTIMAGE_ON is accepted only on a table that has a large-value column, here Note
        ' varchar(max). Removing every such column from a table's definition would make its CREATE
        ' TABLE fail on this clause.
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        CreaTabella(strSql, "Pazienti")

        'creazione tabella "Proprietari"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Proprietari]("
        strSql = strSql + "[idProprietario] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[Codice] [nvarchar](10) NULL,"
        strSql = strSql + "[RagioneSociale] [nvarchar](100) NULL,"
        strSql = strSql + "[Indirizzo] [nvarchar](70) NULL,"
        strSql = strSql + "[Cap] [nvarchar](5) NULL,"
        strSql = strSql + "[Localita] [nvarchar](50) NULL,"
        strSql = strSql + "[Pr] [nvarchar](2) NULL,"
        strSql = strSql + "[PIva] [nvarchar](11) NULL,"
        strSql = strSql + "[CFProprietario] [nvarchar](16) NULL,"
        strSql = strSql + "[NomeTitolare] [nvarchar](100) NULL,"
        strSql = strSql + "[CFTitolare] [nvarchar](16) NULL,"
        strSql = strSql + "[CodiceRegione] [nvarchar](3) NULL,"
        strSql = strSql + "[CodiceAsl] [nvarchar](3) NULL,"
        strSql = strSql + "[CodiceSSA] [nvarchar](6) NULL,"
        strSql = strSql + "[UserAccesso] [nvarchar](15) NULL,"
        strSql = strSql + "[PasswordAccesso] [nvarchar](15) NULL,"
        strSql = strSql + "[PincodeAccesso] [nvarchar](15) NULL,"
        strSql = strSql + "[TipoProprietario] [int] NULL,"
        strSql = strSql + "[Obsoleto] [bit] NULL,"
        strSql = strSql + "[CodiceVecchioProgramma] [int] NULL,"
        strSql = strSql + "[ProgressivoFileC] [int] NULL,"
        strSql = strSql + "[ProgressivoFileCaComm] [int] NULL,"
        strSql = strSql + "[Distretto] [nvarchar](5) NULL,"
        strSql = strSql + "[ImportoTicket] [decimal](10, 2) NULL,"
        strSql = strSql + "[ImportoQuotaFissa] [decimal](10, 2) NULL,"
        strSql = strSql + "[QuotaTettoCalcoloQuotaFissa] [decimal](10, 2) NULL,"
        strSql = strSql + "[AddebitoBollo] [bit] NULL,"
        strSql = strSql + "[CodicePresidio] [nvarchar](6) NULL,"
        strSql = strSql + "[CodiceBrancaTettiSpesa] [nvarchar](4) NULL,"
        strSql = strSql + "[CodiceVisitaBrancaCaComm] [nvarchar](2) NULL,"
        strSql = strSql + "[CodBranca] [nvarchar](3) NULL,"
        strSql = strSql + "[DescRicevuta1] [nvarchar](120) NULL,"
        strSql = strSql + "[DescRicevuta2] [nvarchar](120) NULL,"
        strSql = strSql + "[DescRicevuta3] [nvarchar](120) NULL"
        strSql = strSql + ") ON [PRIMARY];"
        ' Both defaults are unnamed constraints, so the server generates their names. A later
        ' script that drops or changes them must look those names up first.
        strSql = strSql + "ALTER TABLE [dbo].[Proprietari] ADD  DEFAULT ((0)) FOR [ProgressivoFileC];"
        strSql = strSql + "ALTER TABLE [dbo].[Proprietari] ADD  DEFAULT ((0)) FOR [ImportoTicket];"
        CreaTabella(strSql, "Proprietari")

        'creazione tabella "Ricette Erogate"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        ' The ANSI_PADDING setting in force at CREATE time is stored with each varchar column.
        ' Here Nre, CfAssistito and the other varchar columns keep trailing blanks as inserted.
        ' The OFF after the CREATE affects only columns created later in the same session.
        strSql = strSql + "SET ANSI_PADDING ON;"
        strSql = strSql + "CREATE TABLE [dbo].[RicetteErogate]("
        strSql = strSql + "[idProg] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[IdErogatore] [int] NULL,"
        strSql = strSql + "[Nre] [varchar](20) NULL,"
        strSql = strSql + "[CfAssistito] [varchar](16) NULL,"
        strSql = strSql + "[CognomeMedico] [varchar](80) NULL,"
        strSql = strSql + "[NomeMedico] [varchar](60) NULL,"
        strSql = strSql + "[CfMedico] [varchar](16) NULL,"
        strSql = strSql + "[CodAsl] [varchar](3) NULL,"
        strSql = strSql + "[diagnosi] [varchar](max) NULL,"
        strSql = strSql + "[statoProcesso] [int] NULL,"
        strSql = strSql + "[prescrizioneFruita] [int] NULL,"
        strSql = strSql + "[tipoErogazioneSpec] [varchar](1) NULL,"
        strSql = strSql + "[quotaFissa] [decimal](12, 2) NULL,"
        strSql = strSql + "[Franchigia] [decimal](12, 2) NULL,"
        strSql = strSql + "[dataCompilazione] [datetime] NULL,"
        strSql = strSql + "[dataSpedizione] [datetime] NULL,"
        strSql = strSql + "[codAutenticazioneMedico] [varchar](50) NULL,"
        strSql = strSql + "[codAutenticazioneErogatore] [varchar](50) NULL,"
        strSql = strSql + "[codEsitoVisualizzazione] [varchar](5) NULL,"
        strSql = strSql + "[codEseNaz] [nvarchar](10) NULL,"
        strSql = strSql + "[NonACaricoSSN] [bit] NULL,"
        strSql = strSql + "[MedicoEsecutore] [nvarchar](100) NULL,"
        strSql = strSql + "[IdMedicoEsecutore] [int] NULL,"
        strSql = strSql + "[codEsenzione] [nvarchar](10) NULL,"
        strSql = strSql + "[codMedicoASL] [nvarchar](7) NULL,"
        strSql = strSql + "[InviatoFileC] [bit] NULL,"
        strSql = strSql + "[InviatoFileCacomm] [bit] NULL,"
        strSql = strSql + "[classePriorita] [nvarchar](1) NULL,"
        strSql = strSql + "[TipoRicetta] [nvarchar](1) NULL,"
        strSql = strSql + "[codISTAT] [nvarchar](6) NULL,"
        strSql = strSql + "[EmessaFattura] [bit] NULL,"
        strSql = strSql + "[InviatoFileXML] [bit] NULL,"
        strSql = strSql + "[dataFattura] [datetime] NULL,"
        strSql = strSql + "[RepFattura] [nvarchar](4) NULL,"
        strSql = strSql + "[numFattura] [int] NULL,"
        strSql = strSql + "[CodiceIDC9] [nvarchar](6) NULL "
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY];"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        ' With these defaults, an INSERT that leaves out these columns stores an empty string or
        ' zero instead of NULL. An explicit NULL is still stored as NULL.
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ('') FOR [MedicoEsecutore];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ((0)) FOR [IdMedicoEsecutore];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ('') FOR [codEsenzione];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ('') FOR [codMedicoASL];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ((0)) FOR [InviatoFileC];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ('') FOR [classePriorita];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ('') FOR [TipoRicetta];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ('') FOR [codISTAT];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT ('') FOR [RepFattura];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogate] ADD  DEFAULT (0) FOR [numFattura];"
        CreaTabella(strSql, "Ricette Erogate")

        'creazione tabella "Ricette Erogate Dettaglio"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "SET ANSI_PADDING ON;"
        strSql = strSql + "CREATE TABLE [dbo].[RicetteErogateDett]("
        strSql = strSql + "[idDettaglio] [int] IDENTITY(1,1) NOT NULL,"
        ' Nre is the only NOT NULL column besides the identity, and it has the same varchar(20)
        ' type as RicetteErogate.Nre. No foreign key links the two tables.
        strSql = strSql + "[Nre] [varchar](20) NOT NULL,"
        strSql = strSql + "[statoPresc] [int] NULL,"
        strSql = strSql + "[codProdPrest] [varchar](15) NULL,"
        strSql = strSql + "[codProdPrestErog] [varchar](15) NULL,"
        strSql = strSql + "[descrProdPrestErog] [nvarchar](255) NULL,"
        strSql = strSql + "[codbranca] [varchar](3) NULL,"
        strSql = strSql + "[codGruppoEquival] [varchar](15) NULL,"
        strSql = strSql + "[descrTestLiberoNote] [nvarchar](255) NULL,"
        strSql = strSql + "[prezzo] [decimal](12, 2) NULL,"
        strSql = strSql + "[qtaDaErogare] [int] NULL,"
        strSql = strSql + "[qtaErogata] [int] NULL,"
        strSql = strSql + "[dataIniErog] [datetime] NULL,"
        strSql = strSql + "[dataFineErog] [datetime] NULL,"
        strSql = strSql + "[prezzoRimborso] [decimal](12, 2) NULL,"
        strSql = strSql + "[codPresidio] [varchar](8) NULL,"
        strSql = strSql + "[codReparto] [varchar](3) NULL,"
        strSql = strSql + "[codCatalogoPrescr] [varchar](15) NULL,"
        strSql = strSql + "[tipoAcceso] [int] NULL,"
        strSql = strSql + "[codNomenclNaz] [varchar](15) NULL,"
        strSql = strSql + "[codCatalogoErog] [varchar](15) NULL,"
        strSql = strSql + "[garanziaTempiMax] [int] NULL,"
        strSql = strSql + "[dataPrenotazione] [datetime] NULL,"
        strSql = strSql + "[numeroNota] [nvarchar](40) NULL,"
        strSql = strSql + "[flagErog] [varchar](1) NULL,"
        strSql = strSql + "[MedicoEsecutore] [nvarchar](100) NULL,"
        strSql = strSql + "[IdMedicoEsecutore] [int] NULL,"
        strSql = strSql + "[InviatoFileC] [bit] NULL,"
        strSql = strSql + "[InviatoFileCacomm] [bit] NULL,"
        strSql = strSql + "[GrpEsa] [nvarchar](4) NULL,"
        strSql = strSql + "[InviatoFileXML] [bit] NULL,"
        strSql = strSql + "[CodiceIDC9] [nvarchar](6) NULL "
        strSql = strSql + ") ON [PRIMARY];"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogateDett] ADD  DEFAULT ('') FOR [MedicoEsecutore];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogateDett] ADD  DEFAULT ((0)) FOR [IdMedicoEsecutore];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogateDett] ADD  DEFAULT ('') FOR [GrpEsa];"
        strSql = strSql + "ALTER TABLE [dbo].[RicetteErogateDett] ADD  DEFAULT (0) FOR [InviatoFileXML];"
        CreaTabella(strSql, "Ricette Erogate Dettaglio")

        'creazione tabella "Stato Processo"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        ' tabStatoProcesso gets its rows from the next batch, not from the application.
        strSql = strSql + "CREATE TABLE [dbo].[tabStatoProcesso]("
        strSql = strSql + "[idProg] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[CodProcesso] [int] NULL,"
        strSql = strSql + "[DescProcesso] [nvarchar](100) NULL"
        strSql = strSql + ") ON [PRIMARY];"
        CreaTabella(strSql, "Stato Processo")

        'inserimento dati
        strSql = "SET IDENTITY_INSERT [tabStatoProcesso] ON;"
        ' The seven rows map idProg 1 to 7 onto CodProcesso 3 to 9, so idProg is CodProcesso minus
        ' 2 in each row; for example, idProg 4 holds code 6. Codes 1 and 2 get no row.
        strSql = strSql + "INSERT INTO [tabStatoProcesso] ([idProg],[CodProcesso],[DescProcesso]) VALUES (1,3,N'Ricetta da erogare');"
        strSql = strSql + "INSERT INTO [tabStatoProcesso] ([idProg],[CodProcesso],[DescProcesso]) VALUES (2,4,N'Ricetta annullata dal prescrittore');"
        strSql = strSql + "INSERT INTO [tabStatoProcesso] ([idProg],[CodProcesso],[DescProcesso]) VALUES (3,5,N'Ricetta in corso di erogazione');"
        strSql = strSql + "INSERT INTO [tabStatoProcesso] ([idProg],[CodProcesso],[DescProcesso]) VALUES (4,6,N'Ricetta sospesa');"
        strSql = strSql + "INSERT INTO [tabStatoProcesso] ([idProg],[CodProcesso],[DescProcesso]) VALUES (5,7,N'Ricetta con singola prescrizione erogata');"
        strSql = strSql + "INSERT INTO [tabStatoProcesso] ([idProg],[CodProcesso],[DescProcesso]) VALUES (6,8,N'Ricetta erogata');"
        strSql = strSql + "INSERT INTO [tabStatoProcesso] ([idProg],[CodProcesso],[DescProcesso]) VALUES (7,9,N'Ricetta fermaceutica nuovamente erogata a seguito di annullamento');"
        strSql = strSql + "SET IDENTITY_INSERT [tabStatoProcesso] OFF;"
        ' Passing the table name again means the seed insert adds a second "Creazione della
        ' tabella" line and a second prgBar step for this table. An error in the INSERTs is also
        ' reported as a table-creation error.
        CreaTabella(strSql, "Stato Processo")

        'creazione tabella "Tariffe"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Tariffe]("
        ' codesa, flgval and codbra are NOT NULL and have no defaults, so every insert into
        ' Tariffe must supply all three.
        strSql = strSql + "[codesa] [nvarchar](10) NOT NULL,"
        strSql = strSql + "[desesa] [nvarchar](120) NULL,"
        strSql = strSql + "[valtar] [decimal](12, 2) NULL,"
        strSql = strSql + "[camnot] [nvarchar](max) NULL,"
        strSql = strSql + "[flgval] [bit] NOT NULL,"
        strSql = strSql + "[codbra] [int] NOT NULL,"
        strSql = strSql + "[TYPESA] [nvarchar](1) NULL,"
        strSql = strSql + "[grpesa] [nvarchar](4) NULL,"
        strSql = strSql + "[codesanazionale] [nvarchar](10) NULL"
        strSql = strSql + ") ON [PRIMARY];"
        CreaTabella(strSql, "Tariffe")

        'creazione tabella "Comuni"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Comuni]("
        ' The vbTab prefixes are only whitespace in the SQL text and change nothing in the table.
        strSql = strSql + vbTab & "[CodReg] [nvarchar](3) NULL,"
        strSql = strSql + vbTab & "[Regione] [nvarchar](255) NULL,"
        strSql = strSql + vbTab & "[codASL] [nvarchar](3) NULL,"
        strSql = strSql + vbTab & "[DenominazioneASL] [nvarchar](255) NULL,"
        strSql = strSql + vbTab & "[CodIstat] [nvarchar](6) NULL,"
        strSql = strSql + vbTab & "[Comune] [nvarchar](255) NULL,"
        ' The identity column comes last here. An INSERT without a column list therefore gives
        ' only the six other values, in the order declared above.
        strSql = strSql + vbTab & "[idComune] [int] IDENTITY(1,1) NOT NULL"
        strSql = strSql + ") ON [PRIMARY];"
        CreaTabella(strSql, "Comuni")


        'creazione tabella "Esenzioni"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Esenzioni]("
        strSql = strSql + "[idEsenzione] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[Codice] [nvarchar](10) NULL,"
        strSql = strSql + "[Ticket] [bit] NULL,"
        strSql = strSql + "[QNazionale] [decimal](10, 2) NULL,"
        strSql = strSql + "[QRegionale] [decimal](10, 2) NULL,"
        strSql = strSql + "[Obsoleto] [bit] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        ' The zero default on the bit column Ticket stores false, and the zero defaults on the
        ' decimal(10,2) columns store 0.00. Obsoleto is the one column here without a default.
        strSql = strSql + "ALTER TABLE [dbo].[Esenzioni] ADD  DEFAULT ('') FOR [Codice];"
        strSql = strSql + "ALTER TABLE [dbo].[Esenzioni] ADD  DEFAULT ((0)) FOR [Ticket];"
        strSql = strSql + "ALTER TABLE [dbo].[Esenzioni] ADD  DEFAULT ((0)) FOR [QNazionale];"
        strSql = strSql + "ALTER TABLE [dbo].[Esenzioni] ADD  DEFAULT ((0)) FOR [QRegionale];"
        CreaTabella(strSql, "Esenzioni")

        'creazione tabella "MediciASL"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[MediciASL]("
        strSql = strSql + "[idMedico] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[DstMed] [smallint] NULL,"
        strSql = strSql + "[CodMed] [nvarchar](6) NULL,"
        strSql = strSql + "[ChkMed] [smallint] NULL,"
        strSql = strSql + "[Nominativo] [nvarchar](50) NULL,"
        strSql = strSql + "[TipMed] [nvarchar](3) NULL,"
        strSql = strSql + "[CodFisc] [nvarchar](16) NULL,"
        strSql = strSql + "[Obsoleto] [bit] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        ' Every column except idMedico gets a default, so INSERT with DEFAULT VALUES creates a row
        ' of zeros and empty strings with the next identity number.
        strSql = strSql + "ALTER TABLE [dbo].[MediciASL] ADD  DEFAULT ((0)) FOR [DstMed];"
        strSql = strSql + "ALTER TABLE [dbo].[MediciASL] ADD  DEFAULT ('') FOR [CodMed];"
        strSql = strSql + "ALTER TABLE [dbo].[MediciASL] ADD  DEFAULT ((0)) FOR [ChkMed];"
        strSql = strSql + "ALTER TABLE [dbo].[MediciASL] ADD  DEFAULT ('') FOR [Nominativo];"
        strSql = strSql + "ALTER TABLE [dbo].[MediciASL] ADD  DEFAULT ('') FOR [TipMed];"
        strSql = strSql + "ALTER TABLE [dbo].[MediciASL] ADD  DEFAULT ('') FOR [CodFisc];"
        strSql = strSql + "ALTER TABLE [dbo].[MediciASL] ADD  DEFAULT ((0)) FOR [Obsoleto];"
        CreaTabella(strSql, "MediciASL")

        'creazione tabella "MediciStruttura"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[MediciStruttura]("
        strSql = strSql + "[idMedico] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[idStruttura] [int] NULL,"
        strSql = strSql + "[Nominativo] [nvarchar](100) NULL,"
        strSql = strSql + "[Obsoleto] [bit] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        CreaTabella(strSql, "MediciStruttura")

        'creazione tabella "ProgressiviFileC"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[ProgressiviFileC]("
        strSql = strSql + "[idProgressivo] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[IdProprietario] [int] NULL,"
        strSql = strSql + "[CodASL] [varchar](3) NULL,"
        strSql = strSql + "[Progressivo] [int] NULL,"
        strSql = strSql + "[Data] [datetime] NULL,"
        strSql = strSql + "[AnnoGestione] [int] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        ' No ANSI_PADDING ON comes before this CREATE, so CodASL takes whatever ANSI_PADDING
        ' setting the session has when the table is created. The OFF that follows affects only
        ' later statements.
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "ProgressiviFileC")

        'creazione tabella "ProgressiviFileCaComm"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[ProgressiviFileCaComm]("
        strSql = strSql + "[idProgressivo] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[IdProprietario] [int] NULL,"
        strSql = strSql + "[Progressivo] [int] NULL,"
        strSql = strSql + "[Mese] [int] NULL,"
        strSql = strSql + "[Anno] [int] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "ProgressiviFileCaComm")

        'creazione tabella "Appuntamenti"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Appuntamenti]("
        ' Appuntamenti is the only table here with a primary key. The clustered key on ID,
        ' ascending, stores rows in ID order and rejects a duplicate ID.
        strSql = strSql + "[ID] [Int] IDENTITY(1, 1) Not NULL,"
        strSql = strSql + "[UserId] [Int] NULL,"
        strSql = strSql + "[Status] [Int] NULL,"
        strSql = strSql + "[Soggetto] [nvarchar](50) NULL,"
        strSql = strSql + "[Descrizione] [ntext] NULL,"
        strSql = strSql + "[Label] [Int] NULL,"
        strSql = strSql + "[StartTime] [datetime2](7) NULL,"
        strSql = strSql + "[EndTime] [datetime2](7) NULL,"
        strSql = strSql + "[Location] [nvarchar](50) NULL,"
        strSql = strSql + "[AllDay] [bit] NULL,"
        strSql = strSql + "[EventType] [Int] NULL,"
        strSql = strSql + "[RecurrenceInfo] [ntext] NULL,"
        strSql = strSql + "[ReminderInfo] [ntext] NULL,"
        strSql = strSql + "[Price] [money] NULL,"
        strSql = strSql + "[ContactInfo] [ntext] NULL,"
        strSql = strSql + "[PercentComplete] [Int] NULL,"
        strSql = strSql + "[AppIDs] [nvarchar](max) NULL,"
        strSql = strSql + "[IdPaziente] [Int] NULL,"
        strSql = strSql + "[CodiceAccesso] [nvarchar](15) NULL,"
        strSql = strSql + "PRIMARY KEY CLUSTERED "
        strSql = strSql + "("
        strSql = strSql + "[ID] Asc"
        ' The WITH options spell out the index defaults. With IGNORE_DUP_KEY = OFF, a duplicate ID
        ' makes the whole INSERT statement fail instead of skipping the duplicate row.
        strSql = strSql + ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        CreaTabella(strSql, "Appuntamenti")

        'creazione tabella "Documenti Fiscali"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[DocumentiFiscali]("
        strSql = strSql + "[idSpesa] [Int] IDENTITY(1, 1) Not NULL,"
        strSql = strSql + "[TipoDocumento] [nvarchar](1) NULL,"
        strSql = strSql + "[IdStruttura] [Int] NULL,"
        strSql = strSql + "[dataEmissione] [DateTime] NULL,"
        strSql = strSql + "[repartoDoc] [nvarchar](4) NULL,"
        strSql = strSql + "[numDocumento] [Int] NULL,"
        strSql = strSql + "[dataPagamento] [DateTime] NULL,"
        strSql = strSql + "[repDocRiferimento] [nvarchar](4) NULL,"
        strSql = strSql + "[numDocRiferimento] [Int] NULL,"
        strSql = strSql + "[dataDocFattRiferimento] [DateTime] NULL,"
        strSql = strSql + "[flagPagamentoAnticipato] [Int] NULL,"
        strSql = strSql + "[flagOperazione] [nvarchar](1) NULL,"
        strSql = strSql + "[cfPaziente] [nvarchar](20) NULL,"
        ' Nine numbered pairs, CodiceEsame1 to 9 and DescEsame1 to 9, give one document room for
        ' at most nine codes and nine descriptions.
        strSql = strSql + "[CodiceEsame1] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame2] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame3] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame4] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame5] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame6] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame7] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame8] [nvarchar](10) NULL,"
        strSql = strSql + "[CodiceEsame9] [nvarchar](10) NULL,"
        strSql = strSql + "[importoEsami] [Decimal](10, 2) NULL,"
        strSql = strSql + "[importoTicket] [Decimal](10, 2) NULL,"
        strSql = strSql + "[diniegoInvioFattura] [bit] NULL,"
        strSql = strSql + "[Trasferito] [bit] NULL,"
        strSql = strSql + "[DataInvio] [DateTime] NULL,"
        strSql = strSql + "[ProtocolloInvio] [nvarchar](40) NULL,"
        strSql = strSql + "[Note] [nvarchar](max) NULL,"
        strSql = strSql + "[DescEsame1] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame2] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame3] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame4] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame5] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame6] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame7] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame8] [nvarchar](120) NULL,"
        strSql = strSql + "[DescEsame9] [nvarchar](120) NULL,"
        ' Bollo is decimal(8,2), so its largest value is 999999.99. importoEsami and importoTicket
        ' are decimal(10,2), up to 99999999.99.
        strSql = strSql + "[Bollo] [Decimal](8, 2) NULL,"
        strSql = strSql + "[TipoPagamento] [Int] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "Documenti Fiscali")

        'creazione tabella "IntestazioneDocumento"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[IntestazioneDocumento]("
        ' IntestazioneDocumento has no identity column and no key. IdErogatore is its only integer
        ' column and accepts NULL.
        strSql = strSql + "[IdErogatore] [int] NULL,"
        ' image is a legacy large-object type; TEXTIMAGE_ON places bridator data in PRIMARY.
        strSql = strSql + "[LogoDocumento] [image] NULL,"
        strSql = strSql + "[Intestazione1] [nvarchar](100) NULL,"
        strSql = strSql + "[Intestazione2] [nvarchar](100) NULL,"
        strSql = strSql + "[Intestazione3] [nvarchar](100) NULL,"
        strSql = strSql + "[Intestazione4] [nvarchar](100) NULL,"
        strSql = strSql + "[PieDocumento1] [nvarchar](100) NULL,"
        strSql = strSql + "[PieDocumento2] [nvarchar](100) NULL,"
        strSql = strSql + "[PieDocumento3] [nvarchar](100) NULL,"
        strSql = strSql + "[PieDocumento4] [nvarchar](100) NULL"
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY];"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "Intestazione Documento")

        'creazione tabella "InvioTelematico"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[InvioTelematico]("
        strSql = strSql + "[idInvio] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[IdStruttura] [int] NULL,"
        strSql = strSql + "[DataOraInvio] [datetime] NULL,"
        strSql = strSql + "[Esito] [nvarchar](20) NULL,"
        strSql = strSql + "[Errore] [nvarchar](20) NULL,"
        strSql = strSql + "[DataAccoglienza] [datetime] NULL,"
        strSql = strSql + "[Protocollo] [nvarchar](50) NULL,"
        strSql = strSql + "[NomeFileAllegato] [nvarchar](50) NULL"
        strSql = strSql + ") ON [PRIMARY];"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "InvioTelematico")

        'creazione tabella "ProgressiviRicevute"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[ProgressiviRicevute]("
        strSql = strSql + "[idProgressivo] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[IdProprietario] [int] NULL,"
        strSql = strSql + "[Reparto] [varchar](4) NULL,"
        strSql = strSql + "[Progressivo] [int] NULL,"
        strSql = strSql + "[UltimaData] [datetime] NULL,"
        strSql = strSql + "[AnnoGestione] [int] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "ProgressiviRicevute")

        'creazione tabella "CartellaClinica_Anagrafica"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[CartellaClinica_Anagrafica]("
        strSql = strSql + "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
        strSql = strSql + "[IdErogatore] [Int] NULL,"
        strSql = strSql + "[CfPaziente] [varchar](16) NULL,"
        strSql = strSql + "[DataCreazione] [DateTime] NULL,"
        ' numeric(7,2) allows five digits before the point and two after, so Peso and Altezza
        ' range up to 99999.99.
        strSql = strSql + "[Peso] [numeric](7, 2) NULL,"
        strSql = strSql + "[Altezza] [numeric](7, 2) NULL,"
        strSql = strSql + "[GruppoSanguigno] [varchar](20) NULL,"
        strSql = strSql + "[ASL] [varchar](10) NULL,"
        strSql = strSql + "[Disfunzioni] [varchar](70) NULL,"
        strSql = strSql + "[Protesi] [varchar](70) NULL,"
        strSql = strSql + "[Handicap] [varchar](70) NULL,"
        strSql = strSql + "[Interventi] [varchar](70) NULL,"
        strSql = strSql + "[Vaccinazioni] [varchar](70) NULL,"
        strSql = strSql + "[Infettive] [varchar](70) NULL,"
        strSql = strSql + "[Patologie] [varchar](70) NULL,"
        strSql = strSql + "[Terapie] [varchar](70) NULL,"
        strSql = strSql + "[Farmaci] [varchar](70) NULL,"
        strSql = strSql + "[Allergie] [varchar](70) NULL,"
        strSql = strSql + "[Raccomandazioni] [varchar](70) NULL,"
        ' The 32 columns Dente11 to Dente48 use a first digit of 1 to 4 and a second digit of 1 to
        ' 8, each varchar(70).
        strSql = strSql + "[Dente11] [varchar](70) NULL,"
        strSql = strSql + "[Dente12] [varchar](70) NULL,"
        strSql = strSql + "[Dente13] [varchar](70) NULL,"
        strSql = strSql + "[Dente14] [varchar](70) NULL,"
        strSql = strSql + "[Dente15] [varchar](70) NULL,"
        strSql = strSql + "[Dente16] [varchar](70) NULL,"
        strSql = strSql + "[Dente17] [varchar](70) NULL,"
        strSql = strSql + "[Dente18] [varchar](70) NULL,"
        strSql = strSql + "[Dente21] [varchar](70) NULL,"
        strSql = strSql + "[Dente22] [varchar](70) NULL,"
        strSql = strSql + "[Dente23] [varchar](70) NULL,"
        strSql = strSql + "[Dente24] [varchar](70) NULL,"
        strSql = strSql + "[Dente25] [varchar](70) NULL,"
        strSql = strSql + "[Dente26] [varchar](70) NULL,"
        strSql = strSql + "[Dente27] [varchar](70) NULL,"
        strSql = strSql + "[Dente28] [varchar](70) NULL,"
        strSql = strSql + "[Dente31] [varchar](70) NULL,"
        strSql = strSql + "[Dente32] [varchar](70) NULL,"
        strSql = strSql + "[Dente33] [varchar](70) NULL,"
        strSql = strSql + "[Dente34] [varchar](70) NULL,"
        strSql = strSql + "[Dente35] [varchar](70) NULL,"
        strSql = strSql + "[Dente36] [varchar](70) NULL,"
        strSql = strSql + "[Dente37] [varchar](70) NULL,"
        strSql = strSql + "[Dente38] [varchar](70) NULL,"
        strSql = strSql + "[Dente41] [varchar](70) NULL,"
        strSql = strSql + "[Dente42] [varchar](70) NULL,"
        strSql = strSql + "[Dente43] [varchar](70) NULL,"
        strSql = strSql + "[Dente44] [varchar](70) NULL,"
        strSql = strSql + "[Dente45] [varchar](70) NULL,"
        strSql = strSql + "[Dente46] [varchar](70) NULL,"
        strSql = strSql + "[Dente47] [varchar](70) NULL,"
        strSql = strSql + "[Dente48] [varchar](70) NULL,"
        strSql = strSql + "[PercorsoImmagini] [nvarchar](max) NULL"
        ' No semicolon separates TEXTIMAGE_ON [PRIMARY] from SET ANSI_PADDING OFF. T-SQL needs
        ' none, because SET begins a new statement after the closing bracket.
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "CartellaClinica_Anagrafica")

        'creazione tabella "CartellaClinica_Pagamenti"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[CartellaClinica_Pagamenti]("
        strSql = strSql + "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
        ' IdTesta, NumRifPreventivo and AnnoRifPreventivo are plain Int columns. No foreign key is
        ' declared to any other table.
        strSql = strSql + "[IdTesta] [Int] NULL,"
        strSql = strSql + "[dataPagamento] [DateTime] NULL,"
        strSql = strSql + "[TipoDocumento] [Int] NULL,"
        strSql = strSql + "[NumRifPreventivo] [Int] NULL,"
        strSql = strSql + "[AnnoRifPreventivo] [Int] NULL,"
        strSql = strSql + "[NotaPagamento] [nvarchar](255) NULL,"
        strSql = strSql + "[importo] [Decimal](12, 2) NULL,"
        strSql = strSql + "[TipoPagamento] [Int] NULL,"
        strSql = strSql + "[IdMedicoEsecutore] [Int] NULL"
        strSql = strSql + ") ON [PRIMARY]"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "CartellaClinica_Pagamenti")

        'creazione tabella "CartellaClinica_Prestazioni"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[CartellaClinica_Prestazioni]("
        strSql = strSql + "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
        strSql = strSql + "[IdTesta] [Int] NULL,"
        strSql = strSql + "[TipoPrestazione] [Int] NULL,"
        ' Nre is NOT NULL with no default, as in RicetteErogateDett, so every row must supply a
        ' value, even an empty string.
        strSql = strSql + "[Nre] [varchar](20) Not NULL,"
        strSql = strSql + "[TipoDocumento] [Int] NULL,"
        strSql = strSql + "[codPrestazione] [varchar](15) NULL,"
        strSql = strSql + "[descPrestazione] [varchar](255) NULL,"
        strSql = strSql + "[prezzoprestazione] [Decimal](12, 2) NULL,"
        strSql = strSql + "[qtaErogata] [Int] NULL,"
        strSql = strSql + "[dataErog] [DateTime] NULL,"
        strSql = strSql + "[IdMedicoRichiedente] [Int] NULL,"
        strSql = strSql + "[IdMedicoEsecutore] [Int] NULL,"
        strSql = strSql + "[Pagata] [Int] NULL"
        strSql = strSql + ") ON [PRIMARY]"
        strSql = strSql + "SET ANSI_PADDING OFF;"
        CreaTabella(strSql, "CartellaClinica_Prestazioni")

        'creazione tabella "EC_Configurazione"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[EC_Configurazione]("
        strSql = strSql + "[idConfigurazione] [Int] IDENTITY(1, 1) Not NULL,"
        ' Six repeated groups, Stanza1 to Stanza6, each hold one bit flag and three nvarchar(70)
        ' texts, making 24 columns. Another group would need four more columns here.
        strSql = strSql + "[Stanza1] [bit] NULL,"
        strSql = strSql + "[Stanza1Frase1] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza1Frase2] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza1Frase3] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza2] [bit] NULL,"
        strSql = strSql + "[Stanza2Frase1] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza2Frase2] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza2Frase3] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza3] [bit] NULL,"
        strSql = strSql + "[Stanza3Frase1] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza3Frase2] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza3Frase3] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza4] [bit] NULL,"
        strSql = strSql + "[Stanza4Frase1] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza4Frase2] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza4Frase3] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza5] [bit] NULL,"
        strSql = strSql + "[Stanza5Frase1] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza5Frase2] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza5Frase3] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza6] [bit] NULL,"
        strSql = strSql + "[Stanza6Frase1] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza6Frase2] [nvarchar](70) NULL,"
        strSql = strSql + "[Stanza6Frase3] [nvarchar](70) NULL,"
        strSql = strSql + "[TipoAudio] [Int] NULL,"
        strSql = strSql + "[StampanteTicket] [nvarchar](70) NULL,"
        strSql = strSql + "[MonitorPresentazione] [nvarchar](50) NULL,"
        strSql = strSql + "[PiePagina1] [nvarchar](50) NULL,"
        strSql = strSql + "[PiePagina2] [nvarchar](50) NULL,"
        strSql = strSql + "[ColorFondoVisualizzatore] [nvarchar](20) NULL,"
        strSql = strSql + "[ColorTestoVisualizzatore] [nvarchar](20) NULL,"
        strSql = strSql + "[TipoNumerazione] [Int] NULL"
        strSql = strSql + ") ON [PRIMARY]"
        CreaTabella(strSql, "EC_Configurazione")

        'creazione tabella "EC_Foto"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[EC_Foto]("
        ' EC_Foto has only four image columns, with no identity and no key.
        strSql = strSql + "[Foto1] [Image] NULL,"
        strSql = strSql + "[Foto2] [Image] NULL,"
        strSql = strSql + "[Foto3] [Image] NULL,"
        strSql = strSql + "[Foto4] [Image] NULL"
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        CreaTabella(strSql, "EC_Foto")

        'creazione tabella "EC_Numerazione"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[EC_Numerazione]("
        ' The table has 22 columns: Anno and GiornoAnno, then six Stanza groups of two Int
        ' counters and one nvarchar(15) field each (18), then two single counters.
        strSql = strSql + "[Anno] [Int] NULL,"
        strSql = strSql + "[GiornoAnno] [Int] NULL,"
        strSql = strSql + "[Stanza1Prenotati] [Int] NULL,"
        strSql = strSql + "[Stanza1Serviti] [Int] NULL,"
        strSql = strSql + "[Stanza1Personalizzato] [nvarchar](15) NULL,"
        strSql = strSql + "[Stanza2Prenotati] [Int] NULL,"
        strSql = strSql + "[Stanza2Serviti] [Int] NULL,"
        strSql = strSql + "[Stanza2Personalizzato] [nvarchar](15) NULL,"
        strSql = strSql + "[Stanza3Prenotati] [Int] NULL,"
        strSql = strSql + "[Stanza3Serviti] [Int] NULL,"
        strSql = strSql + "[Stanza3Personalizzato] [nvarchar](15) NULL,"
        strSql = strSql + "[Stanza4Prenotati] [Int] NULL,"
        strSql = strSql + "[Stanza4Serviti] [Int] NULL,"
        strSql = strSql + "[Stanza4Personalizzato] [nvarchar](15) NULL,"
        strSql = strSql + "[Stanza5Prenotati] [Int] NULL,"
        strSql = strSql + "[Stanza5Serviti] [Int] NULL,"
        strSql = strSql + "[Stanza5Personalizzato] [nvarchar](15) NULL,"
        strSql = strSql + "[Stanza6Prenotati] [Int] NULL,"
        strSql = strSql + "[Stanza6Serviti] [Int] NULL,"
        strSql = strSql + "[Stanza6Personalizzato] [nvarchar](15) NULL,"
        strSql = strSql + "[NumPrenotatiUnico] [Int] NULL,"
        strSql = strSql + "[NumServitiUnico] [Int] NULL"
        strSql = strSql + ") ON [PRIMARY]"
        CreaTabella(strSql, "EC_Numerazione")

        'creazione tabella "Prescrizioni_Testa"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Prescrizioni_Testa]("
        strSql = strSql + "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
        strSql = strSql + "[IdErogatore] [Int] NULL,"
        ' DataDocumento and CfAssistito are NOT NULL and have no defaults, so every insert must
        ' supply them. The three PathFile/NoteFile pairs allow up to three file references per
        ' row.
        strSql = strSql + "[DataDocumento] [DateTime] Not NULL,"
        strSql = strSql + "[CfAssistito] [varchar](16) Not NULL,"
        strSql = strSql + "[IdMedicoEsecutore] [Int] NULL,"
        strSql = strSql + "[Note] [varchar](max) NULL,"
        strSql = strSql + "[PathFile1] [nvarchar](250) NULL,"
        strSql = strSql + "[NoteFile1] [nvarchar](150) NULL,"
        strSql = strSql + "[PathFile2] [nvarchar](250) NULL,"
        strSql = strSql + "[NoteFile2] [nvarchar](150) NULL,"
        strSql = strSql + "[PathFile3] [nvarchar](250) NULL,"
        strSql = strSql + "[NoteFile3] [nvarchar](150) NULL"
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        CreaTabella(strSql, "Prescrizioni_Testa")

        'creazione tabella "Prescrizioni_Corpo"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Prescrizioni_Corpo]("
        strSql = strSql + "[idDettaglio] [Int] IDENTITY(1, 1) Not NULL,"
        ' idTesta is NOT NULL and has the same Int type as Prescrizioni_Testa.idProg. No foreign
        ' key ties them, so deleting a head row does not touch its body rows.
        strSql = strSql + "[idTesta] [Int] Not NULL,"
        strSql = strSql + "[codPrestazione] [varchar](15) NULL,"
        strSql = strSql + "[descrPrestazione] [varchar](255) NULL,"
        strSql = strSql + "[qtaDaErogare] [Int] NULL,"
        strSql = strSql + "[note] [varchar](255) NULL"
        strSql = strSql + ") ON [PRIMARY]"
        CreaTabella(strSql, "Prescrizioni_Corpo")

        'creazione tabella "Preventivi_Testa"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Preventivi_Testa]("
        strSql = strSql + "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
        strSql = strSql + "[IdErogatore] [Int] NULL,"
        strSql = strSql + "[DataDocumento] [DateTime] Not NULL,"
        ' NrDocumento is a separate NOT NULL varchar(20) alongside the identity idProg. The two
        ' amounts are decimal(15,2), up to 9999999999999.99.
        strSql = strSql + "[NrDocumento] [varchar](20) Not NULL,"
        strSql = strSql + "[CfAssistito] [varchar](16) Not NULL,"
        strSql = strSql + "[IdMedicoEsecutore] [Int] NULL,"
        strSql = strSql + "[TotaleDocumento] [Decimal](15, 2) NULL,"
        strSql = strSql + "[DataAcconto] [DateTime] NULL,"
        strSql = strSql + "[ImportoAcconto] [Decimal](15, 2) NULL,"
        strSql = strSql + "[Note] [varchar](max) NULL,"
        strSql = strSql + "[Stato] [Int] NULL"
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        CreaTabella(strSql, "Preventivi_Testa")

        'creazione tabella "Preventivi_Corpo"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Preventivi_Corpo]("
        strSql = strSql + "[idDettaglio] [Int] IDENTITY(1, 1) Not NULL,"
        ' Same layout as Prescrizioni_Corpo, except that the last column is the decimal(12,2)
        ' prezzo instead of a note.
        strSql = strSql + "[idTesta] [Int] Not NULL,"
        strSql = strSql + "[codPrestazione] [varchar](15) NULL,"
        strSql = strSql + "[descrPrestazione] [varchar](255) NULL,"
        strSql = strSql + "[qtaDaErogare] [Int] NULL,"
        strSql = strSql + "[prezzo] [Decimal](12, 2) NULL"
        strSql = strSql + ") ON [PRIMARY]"
        CreaTabella(strSql, "Preventivi_Corpo")

        'creazione tabella "ProgressiviPreventivi"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[ProgressiviPreventivi]("
        ' Same columns as ProgressiviRicevute, without Reparto.
        strSql = strSql + "[idProgressivo] [Int] IDENTITY(1, 1) Not NULL,"
        strSql = strSql + "[IdProprietario] [Int] NULL,"
        strSql = strSql + "[Progressivo] [Int] NULL,"
        strSql = strSql + "[UltimaData] [DateTime] NULL,"
        strSql = strSql + "[AnnoGestione] [Int] NULL"
        strSql = strSql + ") ON [PRIMARY]"
        CreaTabella(strSql, "ProgressiviPreventivi")

        'creazione tabella "Tariffe_Privati"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Tariffe_Privati]("
        strSql = strSql + "[idProgressivo] [Int] IDENTITY(1, 1) Not NULL,"
        ' CodProg is NOT NULL with no default. The two tariffs are decimal(12,2), up to
        ' 9999999999.99.
        strSql = strSql + "[CodProg] [nvarchar](10) Not NULL,"
        strSql = strSql + "[CodEsame] [nvarchar](10) NULL,"
        strSql = strSql + "[DescEsame] [nvarchar](120) NULL,"
        strSql = strSql + "[TariffaConRicetta] [Decimal](12, 2) NULL,"
        strSql = strSql + "[TariffaNoRicetta] [Decimal](12, 2) NULL"
        strSql = strSql + ") ON [PRIMARY]"
        CreaTabella(strSql, "Tariffe_Privati")

        'creazione tabella "Versione"
        strSql = "USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Versione]("
        ' A one-column table with no key. The next batch stores its only row.
        strSql = strSql + "[VersionePrg] [nvarchar](10) NULL"
        strSql = strSql + ") ON [PRIMARY];"
        CreaTabella(strSql, "Versione")

        'inserimento versione
        strSql = " USE [dbGesLab];"
        ' The version is inserted in bridator own batch after the CREATE. If the table was not created,
        ' this insert fails with bridator own message. The tables above are those of version 2007
        ' (plus the EC_ tables and Proprietari.CodBranca), so Adegua_Archivi then runs the blocks
        ' from 2020 on, which create Referti, the FSE_ tables, ResponsabiliInvioReferto and EsamiEseguibili.
        strSql = strSql + " INSERT [dbo].[Versione] ([VersionePrg]) VALUES ('2007');"
        ' A failure here is reported under the name Versione, just like a failure of the CREATE
        ' before it. Only the server text tells the two messages apart.
        CreaTabella(strSql, "Versione")

        'creazione tabella "Utenti"
        strSql = " USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[Utenti]("
        ' IdStruttura, TipoUtente and IdMedico have no defaults, so a user inserted without them
        ' gets NULL in those columns.
        strSql = strSql + "[IdUtente] [int] IDENTITY(1,1) NOT NULL,"
        strSql = strSql + "[Utente] [nvarchar](20) NULL,"
        strSql = strSql + "[Password] [nvarchar](20) NULL,"
        strSql = strSql + "[IdStruttura] [int] NULL,"
        strSql = strSql + "[TipoUtente] [int] NULL,"
        strSql = strSql + "[IdMedico] [int] NULL"
        strSql = strSql + ") ON [PRIMARY];"
        CreaTabella(strSql, "Utenti")

        'creazione tabella "codici_ICD9"
        strSql = " USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[codici_ICD9]("
        strSql = strSql + "[codice] [nvarchar](6) Not NULL,"
        ' Both codice and descrizione are NOT NULL. The varchar(max) descrizione is the
        ' large-value column that makes TEXTIMAGE_ON valid.
        strSql = strSql + "[descrizione] [varchar](max) Not NULL,"
        strSql = strSql + "[tipologia] [nvarchar](1) NULL"
        strSql = strSql + ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        CreaTabella(strSql, "codici_ICD9")

        'creazione tabella "BudgetIntegrativo"
        strSql = " USE [dbGesLab];"
        strSql = strSql + "SET ANSI_NULLS ON;"
        strSql = strSql + "SET QUOTED_IDENTIFIER ON;"
        strSql = strSql + "CREATE TABLE [dbo].[BudgetIntegrativo]("
        strSql = strSql + "[id] [Int] IDENTITY(1, 1) Not NULL,"
        ' idProprietario and AnnoGestione are NOT NULL, while both budget dates may be NULL.
        strSql = strSql + "[idProprietario] [Int] Not NULL,"
        strSql = strSql + "[AnnoGestione] [Int] Not NULL,"
        strSql = strSql + "[DataInizioBudgetIntegrativo] [DateTime] NULL,"
        strSql = strSql + "[DataFineBudgetIntegrativo] [DateTime] NULL"
        strSql = strSql + ") ON [PRIMARY]"
        CreaTabella(strSql, "BudgetIntegrativo")

        'inserimento account amministrativo
        strSql = " USE [dbGesLab];"
        ' The statements in this batch are separated only by spaces, which T-SQL accepts.
        ' IDENTITY_INSERT lets the row take IdUtente 1. Because 1 is then the highest value, the
        ' next generated IdUtente is 2.
        strSql = strSql + " SET IDENTITY_INSERT [dbo].[Utenti] ON"
        ' The first account gets 0 for IdStruttura, TipoUtente and IdMedico instead of NULL.
        strSql = strSql + " INSERT [dbo].[Utenti] ([IdUtente], [Utente], [Password], [IdStruttura], [TipoUtente], [IdMedico]) VALUES (1, N'Admin', 'admin', 0,0,0)"
        strSql = strSql + " SET IDENTITY_INSERT [dbo].[Utenti] OFF"
        ' The name Utenti is passed again, so a failure of this insert is reported as a
        ' table-creation error for Utenti. It is the last batch, after which control returns to
        ' Timer1_Tick, which closes the form.
        CreaTabella(strSql, "Utenti")

    End Sub
End Class
