Imports System.ComponentModel
Imports System.Net.Http
Imports System.Runtime.InteropServices
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports Media.Base.Framework


Partial Public Class frmInizio
    Inherits RibbonForm

    ''' <summary>
    ''' Brings the schema up to the running program's version. The stored version and the program
    ''' version are both compared as whole numbers. Each block below runs only when the stored
    ''' number is under bridator threshold, so a database several releases behind runs every later block
    ''' in ascending order on one open connection.
    ''' </summary>
    Private Sub Adegua_Archivi()
        ' One connection object serves the whole method. It is opened for the version read and
        ' closed in the first Finally. It is opened again only when an upgrade is due and closed
        ' in the second Finally, so all upgrade commands share one session.
        Dim Conn As New SqlClient.SqlConnection(GetConnectionString())
        ' XCmd serves only the version read; every upgrade step goes through EseguiComandoSql on
        ' the same Conn.
        Dim XCmd As New SqlClient.SqlCommand
        ' Holds the stored version as text. It stays "" whenever the read below does not complete,
        ' and that value is what the later CLng and CInt conversions receive.
        Dim XVersioneDB As String = ""
        Dim XVersioneSoft As String = Replace(Application.ProductVersion, ".", "") '1.0.1 -> 101

        ' Reads VersionePrg with no Where clause. ExecuteScalar returns the first column of the
        ' first row, so when Versione holds several rows only the first one the server returns
        ' counts.
        Dim XSQL As String = "Select VersionePrg From Versione"
        Try
            ' Opening the connection is inside the Try. A server that cannot be reached is
            ' therefore caught by the empty Catch, and XVersioneDB stays "".
            Conn.Open()
            ' The command is bound to Conn only after Open has succeeded. Nothing else in the
            ' method uses XCmd.
            XCmd.Connection = Conn
            ' CommandType.Text sends XSQL as a plain batch rather than as a stored procedure name.
            XCmd.CommandType = CommandType.Text
            ' XSQL is reused from here on as the text of every upgrade command. Each block either
            ' assigns it afresh with = or extends it with &=.
            XCmd.CommandText = XSQL
            ' If Versione has no row, ExecuteScalar returns Nothing and ToString throws. The empty
            ' Catch swallows that, as it does an unreachable server, and XVersioneDB stays "". A
            ' NULL VersionePrg also gives "" through DBNull.ToString. The CLng below then throws
            ' outside any Try, so the error reaches the caller and nothing is upgraded.
            XVersioneDB = XCmd.ExecuteScalar.ToString()
        Catch ex As Exception
        Finally
            ' The connection is closed after the read and opened again below only when an upgrade
            ' is due.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        ' Only a strictly lower stored number triggers the upgrade. An equal or higher one skips
        ' everything silently.
        If CLng(XVersioneDB) < CLng(XVersioneSoft) Then
            ' Worked example: a stored "2510" against a program version of "2650" gives 2510 <
            ' 2650. The If blocks below then run only where 2510 is under the threshold: 2520,
            ' 2540, 2600, 2620, 2633 and 2650, in that order. The blocks up to 2510 are skipped.
            Try
                ' Any exception inside this Try stops the remaining blocks. The version write and
                ' the message are then skipped, and the empty Catch swallows the error. The stored
                ' version stays as it was, so the next start runs the same blocks again from the
                ' first one due, including steps that had already succeeded.
                Conn.Open()
                ' These are separate Ifs, not ElseIf, and must stay in ascending threshold order.
                ' Later blocks alter tables created by earlier ones: ResponsabiliInvioReferto and
                ' Referti come from the 2020 block, and NotificheCUPTestata comes from the 2510
                ' block.
                If CInt(XVersioneDB) < 2000 Then
                    ' Adds the column with a default of 0. The 2650 block checks for this same
                    ' column by name, so a database that received it here does not get it twice.
                    XSQL = "Alter Table Preventivi_Testa Add TipoPagamento int NULL Default(0)"
                    ' Each EseguiComandoSql call receives the shared open Conn, the text in XSQL
                    ' and Nothing as its third argument. The steps of a block run one after
                    ' another on that connection.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' On SQL Server, adding a nullable column with a DEFAULT leaves existing rows
                    ' NULL; the default only fills later inserts. This Update gives existing rows
                    ' 0. It is sent as a separate command because a batch that names a column
                    ' added earlier in the same batch fails to compile.
                    XSQL = "Update Preventivi_Testa Set TipoPagamento =0"
                    ' After this command every existing Preventivi_Testa row holds 0 in
                    ' TipoPagamento, the same value the default gives to new rows.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2006. It adds three columns, each followed by
                ' an Update that sets existing rows, and then creates ProgressiviFileCaComm.
                If CInt(XVersioneDB) < 2006 Then
                    ' ProgressivoFileCaComm is an int counter kept on each Proprietari row.
                    ' Existing rows are set to 0 by the next command.
                    XSQL = "Alter Table Proprietari Add ProgressivoFileCaComm int NULL Default(0)"
                    ' The ALTER and its Update travel as separate commands. The Update names the
                    ' new column, and it can only do so once the ALTER batch has run.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Sets 0 on every existing Proprietari row, matching the column default.
                    XSQL = "Update Proprietari Set ProgressivoFileCaComm=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The same ALTER-then-Update pattern as above is used for RicetteErogate. The
                    ' bit column starts at 0 for old and new rows alike.
                    XSQL = "Alter Table RicetteErogate Add InviatoFileCaComm bit NULL Default(0)"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Clears the flag on every existing RicetteErogate row.
                    XSQL = "Update RicetteErogate Set InviatoFileCaComm=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The same pattern again for the detail table RicetteErogateDett, which
                    ' receives a column of the same name and type as RicetteErogate.
                    XSQL = "Alter Table RicetteErogateDett Add InviatoFileCaComm bit NULL Default(0)"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Clears the flag on every existing RicetteErogateDett row.
                    XSQL = "Update RicetteErogateDett Set InviatoFileCaComm=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Both SET statements go in the same batch as the CREATE TABLE, so the table
                    ' is created under them; SQL Server records the ANSI_NULLS setting with the
                    ' table.
                    XSQL = "SET ANSI_NULLS ON;"
                    ' The statements in one command are separated by semicolons, so the two SET
                    ' statements and the CREATE TABLE reach the server as a single batch.
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    XSQL &= "CREATE TABLE [dbo].[ProgressiviFileCaComm]("
                    ' Only an identity column is declared, with no primary key or index. The same
                    ' holds for every table created in this method; the only indexes are the two
                    ' on Referti in the 2650 block.
                    XSQL &= "[idProgressivo] [Int] IDENTITY(1, 1) Not NULL,"
                    ' IdProprietario, Progressivo, Mese and Anno are plain nullable ints. No
                    ' constraint ties IdProprietario to Proprietari or limits the values of Mese
                    ' and Anno.
                    XSQL &= "[IdProprietario] [Int] NULL,"
                    XSQL &= "[Progressivo] [Int] NULL,"
                    XSQL &= "[Mese] [Int] NULL,"
                    ' The last column has no trailing comma, because the closing parenthesis is
                    ' appended on the next line.
                    XSQL &= "[Anno] [Int] NULL"
                    ' ON [PRIMARY] places the table on the PRIMARY filegroup. Every CREATE TABLE
                    ' in this method uses the same clause.
                    XSQL &= ") ON [PRIMARY]"
                    ' Creating the table fails if ProgressiviFileCaComm already exists. That
                    ' failure ends the whole upgrade through the outer Catch.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2007. A database below 2006 therefore runs
                ' this block right after the 2006 block, in the same pass.
                If CInt(XVersioneDB) < 2007 Then
                    ' The column is two characters wide. Both the default and the Update that
                    ' follows put an empty string in it.
                    XSQL = "Alter Table Proprietari Add CodiceVisitaBrancaCaComm nvarchar(2) NULL Default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Gives existing Proprietari rows '' rather than NULL, the same value later
                    ' inserts receive from the default.
                    XSQL = "Update Proprietari Set CodiceVisitaBrancaCaComm=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                End If
                ' Tables in this block are created without checking whether they exist, so the
                ' block expects a database that has none of them yet.
                If CInt(XVersioneDB) < 2020 Then
                    ' The EC_Configurazione table holds six numbered groups: a bit flag and three
                    ' nvarchar(70) text columns per group, 24 columns in all. Display and printing
                    ' settings follow the groups.
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    XSQL &= "CREATE TABLE [dbo].[EC_Configurazione]("
                    XSQL &= "[idConfigurazione] [Int] IDENTITY(1, 1) Not NULL,"
                    ' Each bit column is nullable, so a row can hold 0, 1 or NULL in it.
                    XSQL &= "[Stanza1] [bit] NULL,"
                    XSQL &= "[Stanza1Frase1] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza1Frase2] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza1Frase3] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza2] [bit] NULL,"
                    XSQL &= "[Stanza2Frase1] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza2Frase2] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza2Frase3] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza3] [bit] NULL,"
                    XSQL &= "[Stanza3Frase1] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza3Frase2] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza3Frase3] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza4] [bit] NULL,"
                    XSQL &= "[Stanza4Frase1] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza4Frase2] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza4Frase3] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza5] [bit] NULL,"
                    XSQL &= "[Stanza5Frase1] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza5Frase2] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza5Frase3] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza6] [bit] NULL,"
                    XSQL &= "[Stanza6Frase1] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza6Frase2] [nvarchar](70) NULL,"
                    XSQL &= "[Stanza6Frase3] [nvarchar](70) NULL,"
                    ' TipoAudio and TipoNumerazione are plain ints with no constraint or default.
                    ' Any integer, or NULL, can be stored in them.
                    XSQL &= "[TipoAudio] [Int] NULL,"
                    XSQL &= "[StampanteTicket] [nvarchar](70) NULL,"
                    XSQL &= "[MonitorPresentazione] [nvarchar](50) NULL,"
                    XSQL &= "[PiePagina1] [nvarchar](50) NULL,"
                    XSQL &= "[PiePagina2] [nvarchar](50) NULL,"
                    ' Both colors are stored as text of up to 20 characters, not as a numeric
                    ' color value.
                    XSQL &= "[ColorFondoVisualizzatore] [nvarchar](20) NULL,"
                    XSQL &= "[ColorTestoVisualizzatore] [nvarchar](20) NULL,"
                    ' TipoNumerazione is the last column, so it carries no trailing comma.
                    XSQL &= "[TipoNumerazione] [Int] NULL"
                    XSQL &= ") ON [PRIMARY]"
                    ' Sent as its own command. A failure here stops the rest of the 2020 block,
                    ' including every list load below.
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' EC_Foto has four Image columns and no identity or key column, so no column
                    ' value tells two rows apart.
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    XSQL &= "CREATE TABLE [dbo].[EC_Foto]("
                    XSQL &= "[Foto1] [Image] NULL,"
                    XSQL &= "[Foto2] [Image] NULL,"
                    XSQL &= "[Foto3] [Image] NULL,"
                    XSQL &= "[Foto4] [Image] NULL"
                    ' TEXTIMAGE_ON [PRIMARY] puts the large-object data of the Image columns on
                    ' the PRIMARY filegroup. Only the tables that contain such columns carry this
                    ' clause: EC_Foto here and Referti below.
                    XSQL &= ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' EC_Numerazione has no identity column. Rows differ only by the values of
                    ' Anno and GiornoAnno, and nothing makes that pair unique.
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    XSQL &= "CREATE TABLE [dbo].[EC_Numerazione]("
                    XSQL &= "[Anno] [Int] NULL,"
                    XSQL &= "[GiornoAnno] [Int] NULL,"
                    ' Each of the six groups has three columns: two int counters and one
                    ' nvarchar(15) text column. The pattern repeats for groups 2 to 6.
                    XSQL &= "[Stanza1Prenotati] [Int] NULL,"
                    XSQL &= "[Stanza1Serviti] [Int] NULL,"
                    XSQL &= "[Stanza1Personalizzato] [nvarchar](15) NULL,"
                    XSQL &= "[Stanza2Prenotati] [Int] NULL,"
                    XSQL &= "[Stanza2Serviti] [Int] NULL,"
                    XSQL &= "[Stanza2Personalizzato] [nvarchar](15) NULL,"
                    XSQL &= "[Stanza3Prenotati] [Int] NULL,"
                    XSQL &= "[Stanza3Serviti] [Int] NULL,"
                    XSQL &= "[Stanza3Personalizzato] [nvarchar](15) NULL,"
                    XSQL &= "[Stanza4Prenotati] [Int] NULL,"
                    XSQL &= "[Stanza4Serviti] [Int] NULL,"
                    XSQL &= "[Stanza4Personalizzato] [nvarchar](15) NULL,"
                    XSQL &= "[Stanza5Prenotati] [Int] NULL,"
                    XSQL &= "[Stanza5Serviti] [Int] NULL,"
                    XSQL &= "[Stanza5Personalizzato] [nvarchar](15) NULL,"
                    XSQL &= "[Stanza6Prenotati] [Int] NULL,"
                    XSQL &= "[Stanza6Serviti] [Int] NULL,"
                    XSQL &= "[Stanza6Personalizzato] [nvarchar](15) NULL,"
                    ' Besides the per-group counters, these two columns keep one counter pair for
                    ' the table row as a whole.
                    XSQL &= "[NumPrenotatiUnico] [Int] NULL,"
                    XSQL &= "[NumServitiUnico] [Int] NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' The Valore column is a single character wide, which matches the
                    ' LivelloConfidenzialita column of Referti and of MediciStruttura.
                    XSQL &= "CREATE TABLE [dbo].[FSE_LivelloConfidenzialita]("
                    XSQL &= "[Valore] [nvarchar](1) NULL,"
                    XSQL &= "[DisplayName] [nvarchar](255) NULL,"
                    XSQL &= "[Descrizione] [nvarchar](255) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' Valore is nvarchar(15) here, and the codes loaded later in this block are
                    ' nine characters long.
                    XSQL &= "CREATE TABLE [dbo].[FSE_PraticaClinica]("
                    XSQL &= "[Valore] [nvarchar](15) NULL,"
                    XSQL &= "[DisplayName] [nvarchar](255) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' The key column IdRuolo comes last in the definition. The other columns of
                    ' FSE_Ruoli are filled by the INSERT below.
                    XSQL &= "CREATE TABLE [dbo].[FSE_Ruoli]("
                    XSQL &= "[Valore] [nvarchar](3) NULL,"
                    XSQL &= "[Descrizione] [nvarchar](255) NULL,"
                    XSQL &= "[RuoloFSE] [nvarchar](255) NULL,"
                    XSQL &= "[Iterazioni] [nvarchar](255) NULL,"
                    ' IdRuolo is an identity that starts at 1 and steps by 1. The INSERT below
                    ' does not list it, so the server assigns its values.
                    XSQL &= "[IdRuolo] [Int] IDENTITY(1, 1) Not NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' Valore is ten characters wide, which is the width Referti uses for
                    ' TipologiaAttivitaStruttura.
                    XSQL &= "CREATE TABLE [dbo].[FSE_TipoAttivitaClinica]("
                    XSQL &= "[Valore] [nvarchar](10) NULL,"
                    XSQL &= "[DisplayName] [nvarchar](255) NULL,"
                    XSQL &= "[Descrizione] [nvarchar](255) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' Here Valore holds whole words of up to 255 characters, such as 'Ospedale'
                    ' and 'Territorio', rather than short codes.
                    XSQL &= "CREATE TABLE [dbo].[FSE_TipologiaStruttura]("
                    XSQL &= "[Valore] [nvarchar](255) NULL,"
                    XSQL &= "[Descrizione] [nvarchar](255) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' Referti is the largest table created here. It has an identity key and links
                    ' by id to a structure, a doctor and a sender, plus dates, content columns and
                    ' send and check outcomes. No foreign key is declared on any of those ids.
                    XSQL &= "CREATE TABLE [dbo].[Referti]("
                    XSQL &= "[idReferto] [Int] IDENTITY(1, 1) Not NULL,"
                    XSQL &= "[IdStruttura] [Int] NULL,"
                    XSQL &= "[IdMedicoRefertante] [Int] NULL,"
                    XSQL &= "[IdSoggettoInviante] [Int] NULL,"
                    XSQL &= "[DataReferto] [DateTime] NULL,"
                    XSQL &= "[DataInvio] [DateTime] NULL,"
                    XSQL &= "[Oscuramento] [Int] NULL,"
                    ' CFPaziente, like the CodiceFiscale columns elsewhere in this method, is
                    ' sixteen characters wide.
                    XSQL &= "[CFPaziente] [nvarchar](16) NULL,"
                    ' Note is varchar(max), which is non-Unicode, unlike the nvarchar text columns
                    ' around it.
                    XSQL &= "[Note] [varchar](max) NULL,"
                    ' The document and the PDF are kept as Image blobs inside the row itself.
                    XSQL &= "[FileRefertoDoc] [Image] NULL,"
                    XSQL &= "[FileRefertoPdf] [Image] NULL,"
                    XSQL &= "[Inviato] [bit] NULL,"
                    ' Two nvarchar(50) reference columns are kept side by side, one with the TMP_
                    ' prefix and one without.
                    XSQL &= "[TMP_RiferimentoDocumento] [nvarchar](50) NULL,"
                    XSQL &= "[RiferimentoDocumento] [nvarchar](50) NULL,"
                    ' These widths line up with the Valore columns of the FSE_ lists on the same
                    ' topic: 15 for FSE_PraticaClinica, 10 for FSE_TipoAttivitaClinica and 1 for
                    ' FSE_LivelloConfidenzialita. TipologiaStrutturaProdDoc is 50, against 255 in
                    ' FSE_TipologiaStruttura.
                    XSQL &= "[TipologiaStrutturaProdDoc] [nvarchar](50) NULL,"
                    XSQL &= "[ClassificazionePratica] [nvarchar](15) NULL,"
                    XSQL &= "[TipologiaAttivitaStruttura] [nvarchar](10) NULL,"
                    XSQL &= "[LivelloConfidenzialita] [nvarchar](1) NULL,"
                    XSQL &= "[EsitoInvio] [Int] NULL,"
                    XSQL &= "[DataControllo] [DateTime] NULL,"
                    XSQL &= "[EsitoControllo] [nvarchar](100) NULL,"
                    ' Cancellato and DataCancellazione mark a row as deleted without removing it.
                    ' Both start NULL.
                    XSQL &= "[Cancellato] [bit] NULL,"
                    XSQL &= "[DataCancellazione] [DateTime] NULL"
                    ' This table needs TEXTIMAGE_ON because of the two Image columns above.
                    XSQL &= ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
                    ' Creating Referti here is a precondition for the 2500 block, which adds
                    ' columns to it, and for the 2650 block, which indexes it.
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' ResponsabiliInvioReferto carries the same CodiceFiscale and Pincode widths
                    ' that are added to MediciStruttura just below. idRuolo is a plain int with no
                    ' constraint tying it to FSE_Ruoli.
                    XSQL &= "CREATE TABLE [dbo].[ResponsabiliInvioReferto]("
                    XSQL &= "[idResponsabile] [Int] IDENTITY(1, 1) Not NULL,"
                    XSQL &= "[idStruttura] [Int] NULL,"
                    XSQL &= "[Nominativo] [nvarchar](100) NULL,"
                    XSQL &= "[CodiceFiscale] [nvarchar](16) NULL,"
                    XSQL &= "[Pincode] [nvarchar](20) NULL,"
                    XSQL &= "[idRuolo] [Int] NULL,"
                    ' Obsoleto is a nullable bit with no default, so new rows store NULL unless an
                    ' insert supplies a value.
                    XSQL &= "[Obsoleto] [bit] NULL"
                    XSQL &= ") ON [PRIMARY]"
                    ' The table must exist before the 2040 block, which adds the Certificato and
                    ' ChiavePrivata columns to it.
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' All six ALTERs share one command because no statement in it refers to a
                    ' column added earlier in the same batch. Existing doctors keep NULL in all
                    ' six.
                    XSQL = "Alter Table [MediciStruttura] Add [CodiceFiscale] [nvarchar](16) NULL;"
                    ' CodiceFiscale and Pincode reuse the widths of the matching columns in
                    ' ResponsabiliInvioReferto, 16 and 20.
                    XSQL &= "Alter Table [MediciStruttura] Add [Pincode] [nvarchar](20) NULL;"
                    XSQL &= "Alter Table [MediciStruttura] Add [AbilitatoReferto] [bit] NULL;"
                    XSQL &= "Alter Table [MediciStruttura] Add [ModelloReferto] [nvarchar](50) NULL;"
                    XSQL &= "Alter Table [MediciStruttura] Add [imgFirma] [image] NULL;"
                    ' IdRuolo on MediciStruttura is a plain int with no link declared to
                    ' FSE_Ruoli.
                    XSQL &= "Alter Table [MediciStruttura] Add [IdRuolo] [int] NULL;"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' Each list is cleared in the same command that loads it, so a reload replaces
                    ' the rows instead of adding duplicates.
                    XSQL = "Delete From FSE_TipoAttivitaClinica;"
                    ' A single INSERT takes a multi-row VALUES list. The rows are separated by
                    ' commas, and the last row closes the statement with a semicolon.
                    XSQL &= "INSERT INTO FSE_TipoAttivitaClinica (Valore, DisplayName, Descrizione) VALUES"
                    ' These codes are three characters, within the nvarchar(10) Valore column; a
                    ' code longer than the column would be rejected as truncated.
                    XSQL &= "(N'PHR',N'Personal Health Record Update',N'Documenti condivisi con la submission direttamente dal paziente (Taccuino)'),"
                    XSQL &= "(N'CON',N'Consulto',N'Documenti condivisi per richiedere un consulto'),"
                    XSQL &= "(N'DIS',N'Discharge',N'Documenti condivisi a seguito di un ricovero'),"
                    XSQL &= "(N'ERP',N'Erogazione Prestazione Prenotata',N'Documenti condivisi a seguito di una prestazione programmata/prenotata');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' This list has four rows, each a word in Valore with a sentence in
                    ' Descrizione, and DisplayName is not used. It is cleared and reloaded in the
                    ' same command.
                    XSQL = "Delete From FSE_TipologiaStruttura;"
                    XSQL &= "INSERT INTO FSE_TipologiaStruttura (Valore, Descrizione) VALUES"
                    XSQL &= "(N'Ospedale',N'Indica che il documento è stato prodotto in regime di ricovero ospedaliero del paziente.'),"
                    XSQL &= "(N'Prevenzione',N'Indica che il documento è stato prodotto a seguito di uno screening o di medicina preventiva.'),"
                    XSQL &= "(N'Territorio',N'Indica che il documento è stato prodotto a seguito di un incontro con uno specialista territoriale (ad esempio MMG, PLS, ecc.).'),"
                    XSQL &= "(N'SistemaTS',N'Indica che il documento è gestito e condiviso dal SistemaTS.');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' IdRuolo is an identity, so on the freshly created table the ten roles get 1
                    ' to 10 in the order listed. DELETE does not reset the identity seed, so
                    ' reloading this list later would number the same roles 11 to 20.
                    XSQL = "Delete From FSE_Ruoli;"
                    ' Valore is nvarchar(3), and every role code here is exactly three characters.
                    XSQL &= "INSERT INTO FSE_Ruoli (Valore, Descrizione, RuoloFSE, Iterazioni) VALUES"
                    ' The Iterazioni text is stored verbatim in nvarchar(255). Each of these
                    ' strings has to stay within that width for the INSERT to succeed.
                    XSQL &= "(N'AAS',N'Personale di assistenza ad alta specializzazione',N'Medico / Dirigente sanitario',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice), Gestione dei consensi, Recupero informativa e modulistica.'),"
                    XSQL &= "(N'APR',N'Medico Medicina Generale Pediatra di Libera Scelta',N'Medico di Medicina Generale / Pediatra di Libera Scelta',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice) , Gestione dei consensi, Recupero informativa e modulistica.'),"
                    XSQL &= "(N'PSS',N'Professionista del sociale',N'Professionista del sociale',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice) , Gestione dei consensi, Recupero informativa e modulistica.'),"
                    XSQL &= "(N'INF',N'Personale infermieristico',N'Infermiere o altro Professionista Sanitario',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice) Gestione dei consensi, Recupero informativa e modulistica.'),"
                    XSQL &= "(N'DSA',N'Direttore sanitario',N'Direttore Sanitario',N'Ricerca Documenti, Recupero Documento.'),"
                    XSQL &= "(N'DAM',N'Direttore amministrativo',N'Direttore Amministrativo',N'Ricerca Documenti, Recupero Documento.'),"
                    XSQL &= "(N'OAM',N'Operatore amministrativo',N'Operatore Amministrativo',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice) , Gestione dei consensi, Recupero informativa e modulistica.'),"
                    XSQL &= "(N'DRS',N'Dirigente sanitario',N'Medico / Dirigente sanitario',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice) , Gestione dei consensi, Recupero informativa e modulistica'),"
                    XSQL &= "(N'RSA',N'Medico RSA',N'Medico RSA',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice), Gestione dei consensi, Recupero informativa e modulistica.'),"
                    XSQL &= "(N'MRP',N'Medico Rete di Patologia',N'Medico Rete di Patologia',N'Ricerca Documenti, Recupero Documento, Comunicazione Metadati, Cancellazione Metadati (non per invalidamento indice), Gestione dei consensi, Recupero informativa e modulistica.');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' Valore is nvarchar(1), and each level is a single letter. The 2500 block
                    ' later keeps only 'N' and 'V' of these six.
                    XSQL = "Delete From FSE_LivelloConfidenzialita;"
                    ' This INSERT names its table as dbGesLab.dbo.FSE_LivelloConfidenzialita, a
                    ' three-part name. SQL Server therefore writes to the database called
                    ' dbGesLab, whatever database the connection string selects, while the Delete
                    ' on the previous line uses the connection's current database.
                    XSQL &= "INSERT INTO dbGesLab.dbo.FSE_LivelloConfidenzialita (Valore, DisplayName, Descrizione) VALUES"
                    XSQL &= "(N'U',N'Unrestricted',N'Questo livello di riservatezza può essere associato a documenti che non contengono informazioni sensibili'),"
                    XSQL &= "(N'L',N'Low',N'Questo livello di riservatezza può essere associato a documenti de-identificati e per i quali non è mitigato il rischio di re-identificazione'),"
                    XSQL &= "(N'M',N'Moderate',N'Questo livello di riservatezza può essere associato a documenti che contengono informazioni moderatamente sensibili (allergie ad alimenti, ecc.)'),"
                    XSQL &= "(N'N',N'Normal',N'Questo livello di riservatezza può essere associato a documenti che contengono dati sanitari di varia natura.'),"
                    XSQL &= "(N'R',N'Restricted',N'Questo livello di riservatezza può essere associato a documenti che contengono dati sanitari potenzialmente confidenziali.'),"
                    XSQL &= "(N'V',N'Very Restricted',N'Questo livello di riservatezza può essere associato a documenti che contengono dati sanitari fortemente confidenziali.Ricadono in questa categoria tutti i documenti contenenti dati a maggior tutela dell’anonimato.');"
                    ' Six rows are loaded here, U, L, M, N, R and V. Only N and V remain after the
                    ' 2500 block's Delete.
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' The list goes in nine commands of at most ten rows each, 84 rows in all.
                    ' Only this first command clears the table, so it must stay ahead of the
                    ' others.
                    XSQL = "Delete From FSE_PraticaClinica;"
                    XSQL &= "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    ' Each code is nine characters, within the nvarchar(15) Valore column.
                    XSQL &= "(N'AD_PSC001',N'Allergologia'),"
                    XSQL &= "(N'AD_PSC002',N'Day Hospital'),"
                    XSQL &= "(N'AD_PSC003',N'Anatomia e Istologia Patologica'),"
                    XSQL &= "(N'AD_PSC005',N'Angiologia'),"
                    XSQL &= "(N'AD_PSC006',N'Cardiochirurgia Pediatrica'),"
                    XSQL &= "(N'AD_PSC007',N'Cardiochirurgia'),"
                    XSQL &= "(N'AD_PSC008',N'Cardiologia'),"
                    XSQL &= "(N'AD_PSC009',N'Chirurgia Generale'),"
                    XSQL &= "(N'AD_PSC010',N'Chirurgia Maxillo-facciale'),"
                    XSQL &= "(N'AD_PSC011',N'Chirurgia Pediatrica');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' This command and the ones after it only insert, with no Delete, so they add
                    ' to the rows loaded by the first command. Running one of them alone would
                    ' duplicate its ten rows.
                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC012',N'Chirurgia Plastica'),"
                    XSQL &= "(N'AD_PSC013',N'Chirurgia Toracica'),"
                    XSQL &= "(N'AD_PSC014',N'Chirurgia Vascolare'),"
                    XSQL &= "(N'AD_PSC015',N'Medicina Sportiva'),"
                    XSQL &= "(N'AD_PSC018',N'Ematologia e Immunoematologia'),"
                    ' The trailing space inside the DisplayName literal is stored as written. SQL
                    ' Server ignores trailing spaces in = comparisons on nvarchar, but LEN and
                    ' client code still see the stored text.
                    XSQL &= "(N'AD_PSC019',N'Malattie Endocrine, del Ricambio e della Nutrizione '),"
                    XSQL &= "(N'AD_PSC020',N'Immunologia'),"
                    XSQL &= "(N'AD_PSC021',N'Geriatria'),"
                    XSQL &= "(N'AD_PSC024',N'Malattie Infettive e Tropicali'),"
                    XSQL &= "(N'AD_PSC025',N'Medicina del Lavoro');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC026',N'Medicina Generale'),"
                    XSQL &= "(N'AD_PSC027',N'Medicina Legale'),"
                    XSQL &= "(N'AD_PSC028',N'Unita Spinale'),"
                    XSQL &= "(N'AD_PSC029',N'Nefrologia'),"
                    XSQL &= "(N'AD_PSC030',N'Neurochirurgia'),"
                    XSQL &= "(N'AD_PSC031',N'Nido'),"
                    XSQL &= "(N'AD_PSC032',N'Neurologia'),"
                    XSQL &= "(N'AD_PSC033',N'Neuropsichiatria Infantile'),"
                    XSQL &= "(N'AD_PSC034',N'Oculistica'),"
                    XSQL &= "(N'AD_PSC035',N'Odontoiatria e Stomatologia');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC036',N'Ortopedia e Traumatologia'),"
                    XSQL &= "(N'AD_PSC037',N'Ostetricia e Ginecologia'),"
                    XSQL &= "(N'AD_PSC038',N'Otorinolaringoiatria'),"
                    XSQL &= "(N'AD_PSC039',N'Pediatria'),"
                    XSQL &= "(N'AD_PSC040',N'Psichiatria'),"
                    XSQL &= "(N'AD_PSC042',N'Tossicologia'),"
                    XSQL &= "(N'AD_PSC043',N'Urologia'),"
                    XSQL &= "(N'AD_PSC046',N'Grandi Ustioni Pediatriche'),"
                    XSQL &= "(N'AD_PSC047',N'Grandi Ustionati'),"
                    ' The parentheses inside the DisplayName are part of the literal. Only the
                    ' parenthesis after the closing quote ends the row.
                    XSQL &= "(N'AD_PSC048',N'Nefrologia (Abilitazione Trapianto Rene)');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC049',N'Terapia Intensiva'),"
                    XSQL &= "(N'AD_PSC050',N'Unita Coronarica'),"
                    XSQL &= "(N'AD_PSC051',N'Astanteria'),"
                    XSQL &= "(N'AD_PSC052',N'Dermatologia'),"
                    XSQL &= "(N'AD_PSC054',N'Emodialisi'),"
                    XSQL &= "(N'AD_PSC055',N'Farmacologia Clinica'),"
                    XSQL &= "(N'AD_PSC056',N'Recupero e Riabilitazione Funzionale'),"
                    XSQL &= "(N'AD_PSC057',N'Fisiopatologia della Riabilitazione Umana'),"
                    XSQL &= "(N'AD_PSC058',N'Gastroenterologia'),"
                    XSQL &= "(N'AD_PSC060',N'Lungodegenti');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC061',N'Medicina Nucleare'),"
                    XSQL &= "(N'AD_PSC062',N'Neonatologia'),"
                    XSQL &= "(N'AD_PSC064',N'Oncologia'),"
                    XSQL &= "(N'AD_PSC065',N'Oncoematologia Pediatrica'),"
                    XSQL &= "(N'AD_PSC066',N'Oncoematologia'),"
                    ' This DisplayName, like the one for AD_PSC019, keeps a trailing space exactly
                    ' as written.
                    XSQL &= "(N'AD_PSC068',N'Pneumologia, Fisiopatologia Respiratoria,Tisiologia '),"
                    XSQL &= "(N'AD_PSC069',N'Radiologia'),"
                    XSQL &= "(N'AD_PSC070',N'Radioterapia'),"
                    XSQL &= "(N'AD_PSC071',N'Reumatologia'),"
                    XSQL &= "(N'AD_PSC073',N'Terapia Intensiva Neonatale');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC074',N'Radioterapia Oncologica'),"
                    XSQL &= "(N'AD_PSC075',N'Neuro-Riabilitazione'),"
                    XSQL &= "(N'AD_PSC076',N'Neurochirurgia Pediatrica'),"
                    XSQL &= "(N'AD_PSC077',N'Nefrologia Pediatrica'),"
                    XSQL &= "(N'AD_PSC078',N'Urologia Pediatrica'),"
                    XSQL &= "(N'AD_PSC082',N'Anestesia e Rianimazione'),"
                    XSQL &= "(N'AD_PSC097',N'Detenuti'),"
                    XSQL &= "(N'AD_PSC098',N'Day Surgery Plurispecialistica'),"
                    XSQL &= "(N'AD_PSC100',N'Laboratorio Analisi Chimico Cliniche'),"
                    XSQL &= "(N'AD_PSC101',N'Microbiologia e Virologia');"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC102',N'Centro Trasfusionale e Immunoematologico '),"
                    XSQL &= "(N'AD_PSC103',N'Radiodiagnostica'),"
                    XSQL &= "(N'AD_PSC104',N'Neuroradiologia'),"
                    XSQL &= "(N'AD_PSC106',N'Pronto Soccorso e OBI'),"
                    XSQL &= "(N'AD_PSC107',N'Poliambulatorio'),"
                    XSQL &= "(N'AD_PSC109',N'Centrale Operativa 118'),"
                    XSQL &= "(N'AD_PSC121',N'Comparti Operatori - Degenza Ordinaria'),"
                    XSQL &= "(N'AD_PSC122',N'Comparti Operatori - Day Surgery'),"
                    XSQL &= "(N'AD_PSC126',N'Libera Professione Degenza'),"
                    XSQL &= "(N'AD_PSC127',N'Hospice Ospedaliero');"
                    ' The eighth command: with this one, eighty rows have been inserted.
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "INSERT INTO FSE_PraticaClinica (Valore, DisplayName) VALUES"
                    XSQL &= "(N'AD_PSC129',N'Trapianto Organi e Tessuti'),"
                    XSQL &= "(N'AD_PSC130',N'Medicina di Base'),"
                    XSQL &= "(N'AD_PSC131',N'Assistenza Territoriale'),"
                    ' The ninth and last command adds four rows, bringing FSE_PraticaClinica to 84
                    ' rows after a full load.
                    XSQL &= "(N'AD_PSC199',N'Raccolta Consenso');"
                    ' This is the last step of the 2020 block. Every list in it has been loaded by
                    ' this point, so later blocks can assume those tables hold data.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2040. It extends MediciStruttura and
                ' ResponsabiliInvioReferto, and the second of these exists only if the 2020 block
                ' has run.
                If CInt(XVersioneDB) < 2040 Then
                    ' The first four widths repeat those of the same-named Referti columns, so a
                    ' value that fits one fits the other.
                    XSQL = "Alter Table [MediciStruttura] Add [TipologiaStrutturaProdDoc] [nvarchar](50) NULL;"
                    XSQL &= "Alter Table [MediciStruttura] Add [ClassificazionePratica] [nvarchar](15) NULL;"
                    XSQL &= "Alter Table [MediciStruttura] Add [TipologiaAttivitaStruttura] [nvarchar](10) NULL;"
                    XSQL &= "Alter Table [MediciStruttura] Add [LivelloConfidenzialita] [nvarchar](1) NULL;"
                    ' Certificato and ChiavePrivata are nvarchar(max), so they have no length
                    ' limit. They are added to MediciStruttura here and to
                    ' ResponsabiliInvioReferto below.
                    XSQL &= "Alter Table [MediciStruttura] Add [Certificato] [nvarchar](max) NULL;"
                    XSQL &= "Alter Table [MediciStruttura] Add [ChiavePrivata] [nvarchar](max) NULL;"
                    ' All six ADD statements form one batch. They are accepted together because
                    ' the batch never refers to the new columns.
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' Existing doctors get empty strings instead of NULL in all six new columns.
                    XSQL = "Update [MediciStruttura] Set [TipologiaStrutturaProdDoc] ='',[ClassificazionePratica] ='',[TipologiaAttivitaStruttura]='',[LivelloConfidenzialita]='',Certificato='',ChiavePrivata=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL &= "Alter Table [ResponsabiliInvioReferto] Add [Certificato] [nvarchar](max) NULL;"
                    XSQL &= "Alter Table [ResponsabiliInvioReferto] Add [ChiavePrivata] [nvarchar](max) NULL;"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' After this Update, every existing ResponsabiliInvioReferto row holds ''
                    ' rather than NULL in both of these columns.
                    XSQL = "Update [ResponsabiliInvioReferto] Set Certificato='',ChiavePrivata=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                End If
                ' Runs for any stored version under 2300. It adds one flag to RicetteErogate and
                ' clears it on every existing row.
                If CInt(XVersioneDB) < 2300 Then
                    XSQL = "Alter Table RicetteErogate Add EmessoReferto bit NULL Default(0)"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Existing prescriptions are set to 0, the value new rows get from the
                    ' default.
                    XSQL = "Update RicetteErogate Set EmessoReferto=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2370. It adds CodBranca to Proprietari, then
                ' creates EsamiEseguibili and fills it.
                If CInt(XVersioneDB) < 2370 Then
                    ' CodBranca is three characters wide, the same as codbranca in
                    ' DatiOutOfPocketCorpo from the 2510 block.
                    XSQL = "Alter Table Proprietari Add CodBranca nvarchar(3) NULL Default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Existing Proprietari rows get '', matching the column default.
                    XSQL = "Update Proprietari Set CodBranca=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' The rows below are inserted without a Delete, so they rely on the table
                    ' having just been created empty.
                    XSQL &= "CREATE TABLE [dbo].[EsamiEseguibili]("
                    ' Prog is an identity, so the 109 rows below are numbered 1 to 109 in insert
                    ' order on a newly created table.
                    XSQL &= "[Prog] int identity(1,1) not NULL,"
                    ' The CodPatologia codes loaded below are three or four characters long,
                    ' within nvarchar(5).
                    XSQL &= "[CodPatologia] [nvarchar](5) NULL,"
                    ' CodEsame holds dotted codes of up to 20 characters. DescrizioneEsame repeats
                    ' the code without dots before its text, and that text is stored as written.
                    XSQL &= "[CodEsame] [nvarchar](20) NULL,"
                    XSQL &= "[DescrizioneEsame] [nvarchar](150) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    ' The table is created before any insert. Its rows go in a separate command
                    ' because the INSERTs name its columns.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' This single command holds 109 inserts. A CodEsame can appear under several
                    ' CodPatologia values, and more than once under one with different
                    ' descriptions; 90.16.3 appears four times under 013.
                    XSQL = "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0031', N'88.72.2', N'88722 - ECODOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0031', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0031', N'89.50', N'8950 - ECG DINAMICO 24H');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0031', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0031', N'89.61.1', N'89611 - MONIT.CONTINUO(24H)DELLA  PRESSIONE ARTERIOSA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'005', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'006', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'007', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'007', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'012', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'88.73.5', N'88735 - ECOCOLODOPPREL TSA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'88.77.2', N'88772 - ECODOPPLRE DEGLI ARTI A.O V,');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.04.5', N'90045.001 - ALANINA AMINOTRANSFERASI (ALT) (GPT)');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.09.2', N'90092.001 -  ASPARTATO AMINOTRANSFERASI (AST) (GOT)');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.10.5', N'90105.001 - BILIRUBINA TOTALE E FRAZIONATA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.11.2', N'90112.001 - C PEPTIDE: Dosaggi seriati dopo test di stimolo ( 5 )');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.14.1', N'90141.001 - COLESTEROLO HDL');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.14.3', N'90143.001 - COLESTEROLO TOTALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.16.3', N'90163.001 - CREATININA [Liquido Amniotico]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.16.3', N'90163.002 - CREATININA [Siero]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.16.3', N'90163.003 - CREATININA [Urine 24h]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.16.3', N'90163.004 - CREATININA [Urine]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.25.1', N'90251.001 - FRUTTOSAMINA (PROTEINE GLICATE) [Siero]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.27.1', N'90271.001 - GLUCOSIO [Liquido Amniotico]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.27.1', N'90271.002 - GLUCOSIO [Plasma]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.27.1', N'90271.003 - GLUCOSIO [Siero]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.27.1', N'90271.004 - GLUCOSIO [Urine 24h]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.27.1', N'90271.005 - GLUCOSIO [Urine]');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.28.1', N'90281.001 - Hb - EMOGLOBINA GLICATA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.33.4', N'90334.001 - MICROALBUMINURIA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.43.2', N'90432.001 - TRIGLICERIDI');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.44.3', N'90443.001 - URINE ESAME CHIMICO FISICO E MICROSCOPICO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.84.4', N'90844.001 - BATTERI ANTIBIOGRAMMA DA COLTURA (attività associazioni antibiotiche)');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'90.94.2', N'90942.001 - URINOCOLTURA Ricerca completa microrganismi e lieviti patogeni. Incluso: conta batterica');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'91.48.4', N'91484.001 - PRELIEVO CITOLOGICO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'91.48.5', N'91485.001 - PRELIEVO DI SANGUE ARTERIOSO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'013', N'91.49.2', N'91492.001 - PRELIEVO DI SANGUE VENOSO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'021', N'88.72.2', N'88722 - ECODOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'021', N'88.72.3', N'88723 - ECOCOLORDOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'021', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'021', N'89.41', N'8941 -  PROVA DA SFORZO  CON PEDANA MOBILE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'021', N'89.43', N'8943 - PROVA DA SFORZO AL CICLOERGOMETRO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'021', N'89.52.', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'023', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'023', N'89.52.', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'024', N'88.72.2', N'88722 - ECODOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'024', N'88.72.3', N'88723 - ECOCOLORDOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'024', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'024', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'88.72.2', N'88722 - ECODOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'88.72.3', N'88723 - ECOCOLORDOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'88.73.5', N'88735 - ECOCOLODOPPREL TSA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'88.77.2', N'88772 - ECODOPPLRE DEGLI ARTI A.O V,');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'89.41', N'8941 -  PROVA DA SFORZO  CON PEDANA MOBILE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'89.43', N'8943 - PROVA DA SFORZO AL CICLOERGOMETRO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'025', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'026', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'026', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'027', N'88.72.2', N'88722 - ECODOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'027', N'88.72.3', N'88723 - ECOCOLORDOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'027', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'027', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'028', N'88.73.5', N'88735 - ECOCOLODOPPREL TSA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'028', N'88.77.2', N'88772 - ECODOPPLRE DEGLI ARTI A.O V,');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'028', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'028', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'029', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'030', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'030', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'032', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'032', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'035', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'035', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'037', N'91.49.1', N'91491.001 - PRELIEVO DI SANGUE CAPILLARE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'044', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'045', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'045', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'054', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'054', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'057', N'88.72.2', N'88722 - ECODOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'057', N'88.72.3', N'88723 - ECOCOLORDOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'057', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'057', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'061', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'061', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'067', N'88.72.2', N'88722 - ECODOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'067', N'88.72.3', N'88723 - ECOCOLORDOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'067', N'88.73.5', N'88735 - ECOCOLODOPPREL TSA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'067', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'067', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'88.72.1', N'88721 - ECOGRAFIA CARDIACA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'88.72.3', N'88723 - ECOCOLORDOPPLER CARDIACO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'89.01', N'8901 -  VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'89.41', N'8941 -   PROVA DA SFORZO  CON PEDANA MOBILE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'89.43', N'8943 - PROVA DA SFORZO AL CICLOERGOMETRO');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'89.48.1', N'89481 - CONTROLLO / PROGRAMMAZIONE DI PACEMAKER');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'89.50', N'8950 - ECG DINAMICO 24H');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A02', N'89.52', N'8952 -  ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A31', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0A31', N'89.52', N'8952 - ECG BASALE');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0B02', N'88.73.5', N'88735 - ECOCOLODOPPREL TSA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0B02', N'88.77.2', N'88772 - ECODOPPLRE DEGLI ARTI A.O V,');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0B02', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0C02', N'88.73.5', N'88735 - ECOCOLODOPPREL TSA');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0C02', N'88.77.2', N'88772 - ECODOPPLRE DEGLI ARTI A.O V,');"
                    XSQL &= "INSERT [dbo].[EsamiEseguibili]([CodPatologia], [CodEsame], [DescrizioneEsame]) VALUES (N'0C02', N'89.01', N'8901 - VISITA CARDIOLOGICA SUCCESSIVA');"
                    ' All 109 INSERT statements reach the server as one batch through a single
                    ' call.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2500. It adds contact and agenda columns to
                ' four tables, fills existing rows and trims and extends two FSE lists. It alters
                ' Referti, so it depends on the 2020 block.
                If CInt(XVersioneDB) < 2500 Then
                    ' A single ALTER TABLE adds all six columns as one unit: if any of them
                    ' already exists, none is added.
                    XSQL = "Alter Table MediciStruttura Add Telefono nvarchar(20) NULL Default(''),Cellulare nvarchar(20) NULL Default(''),Email nvarchar(70) NULL Default(''),IdAgendaCUP nvarchar(30) NULL Default(''),IdAgendaCUP2 nvarchar(30) NULL Default(''),IdAgendaCUP3 nvarchar(30) NULL Default('')"
                    ' MediciStruttura gets six new columns in one statement.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The Update names four of the six new columns. IdAgendaCUP2 and IdAgendaCUP3
                    ' are left as the ALTER leaves them on existing rows.
                    XSQL = "Update MediciStruttura Set Telefono='',Cellulare='',Email='',IdAgendaCUP=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Pazienti gets three columns at once. Sesso is two characters wide.
                    XSQL = "Alter Table Pazienti Add Sesso nvarchar(2) NULL Default(''),Cellulare nvarchar(20) NULL Default(''),Email nvarchar(70) NULL Default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' All three new Pazienti columns are set to '' on existing rows.
                    XSQL = "Update Pazienti Set Sesso='',Cellulare='',Email=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Proprietari gets eight columns in one statement, each nullable with a
                    ' default of ''. The three agenda columns are numbered 1 to 3 here, while
                    ' MediciStruttura uses IdAgendaCUP, IdAgendaCUP2 and IdAgendaCUP3.
                    XSQL = "Alter Table Proprietari Add Telefono nvarchar(20) NULL Default(''),Cellulare nvarchar(20) NULL Default(''),Email nvarchar(70) NULL Default(''),IdAgendaCUP1 nvarchar(30) NULL Default(''),IdAgendaCUP2 nvarchar(30) NULL Default(''),IdAgendaCUP3 nvarchar(30) NULL Default(''),ClientidCUP nvarchar(30) NULL Default(''),ClientSecretCUP nvarchar(50) NULL Default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' All eight new Proprietari columns are set to '' on existing rows.
                    XSQL = "Update Proprietari Set Telefono='',Cellulare='',Email='',IdAgendaCUP1='',IdAgendaCUP2='',IdAgendaCUP3='',ClientidCUP='',ClientSecretCUP=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The text columns added to Referti are nvarchar(max), and NRE is 20
                    ' characters wide. Referti exists only if the 2020 block has run at some
                    ' point.
                    XSQL = "Alter Table Referti Add NRE nvarchar(20) NULL Default(''),Diagnosi nvarchar(max) NULL Default(''),Referto nvarchar(max) NULL Default(''),Conclusioni nvarchar(max) NULL Default(''),Suggerimenti nvarchar(max) NULL Default(''),Controlli nvarchar(max) NULL Default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Every existing Referti row gets '' in all six new columns.
                    XSQL = "Update Referti Set NRE='',Diagnosi='',Referto='',Conclusioni='',Suggerimenti='',Controlli=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' TipoVisita is a single character. It starts as the default '' for new rows.
                    XSQL = "Alter Table RicetteErogateDett Add TipoVisita nvarchar(1) NULL Default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Existing rows are marked 'A', while rows inserted later without a value get
                    ' the default ''. Both values can therefore appear in TipoVisita.
                    XSQL = "Update RicetteErogateDett Set TipoVisita='A'"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' On a database below 2020, the 2020 block has just loaded six levels in this
                    ' same run, and this line leaves only 'N' and 'V'. The order of the two blocks
                    ' therefore decides the final list.
                    XSQL = "Delete From FSE_LivelloConfidenzialita Where Valore not in ('N','V')"
                    ' This Delete keeps only N and V, whatever else the table holds.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Added without clearing the table. After an upgrade from below 2020 the list
                    ' holds PHR, CON, DIS, ERP and OBS; 'OBS' fits the nvarchar(10) Valore.
                    XSQL = "INSERT INTO FSE_TipoAttivitaClinica (Valore, DisplayName, Descrizione) VALUES"
                    XSQL &= "(N'OBS',N'Documento stato di salute',N'Documenti trasmessi al FSE per arricchire la valutazione dello stato di salute del paziente')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                If CInt(XVersioneDB) < 2510 Then
                    ' Appuntamenti gets two 40-character codes and a 20-character CurCode.
                    ' NotificheCUPCorpo below also carries a curCode column of the same width.
                    XSQL = "Alter Table Appuntamenti Add CodicePrenotazione nvarchar(40) NULL Default(''),CodiceAccettazione nvarchar(40) NULL Default(''),CurCode nvarchar(20) NULL Default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Existing appointments are set to '' in all three new columns.
                    XSQL = "Update Appuntamenti Set CodicePrenotazione='',CodiceAccettazione='',CurCode=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' No foreign key is declared between this table and DatiOutOfPocketCorpo, nor
                    ' between NotificheCUPTestata and NotificheCUPCorpo. Their idTestata columns
                    ' are NOT NULL, but nothing checks their values.
                    XSQL &= "CREATE TABLE [dbo].[DatiOutOfPocketTestata]("
                    XSQL &= "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
                    XSQL &= "[IdErogatore] [Int] NULL,"
                    ' CfAssistito matches the sixteen-character width used for CFPaziente and
                    ' CodiceFiscale elsewhere in this method.
                    XSQL &= "[CfAssistito] [nvarchar](16) NULL,"
                    XSQL &= "[CodISTAT] [nvarchar](6) NULL,"
                    ' CodRegione and CodASL are each three characters wide, and CodISTAT six.
                    XSQL &= "[CodRegione] [nvarchar](3) NULL,"
                    XSQL &= "[CodASL] [nvarchar](3) NULL,"
                    XSQL &= "[dataCompilazione] [DateTime] NULL,"
                    ' IdMedicoEsecutore is a plain int with no link declared to MediciStruttura.
                    XSQL &= "[IdMedicoEsecutore] [Int] NULL,"
                    XSQL &= "[CodiceIDC9] [nvarchar](6) NULL,"
                    ' Decimal(15,2) holds 13 digits before the point and two after. SQL Server
                    ' rounds on conversion, so 12.345 is stored as 12.35.
                    XSQL &= "[TotaleVisita] [Decimal](15, 2) NULL,"
                    ' The two send flags are nullable bits with no default, so both start NULL on
                    ' new rows.
                    XSQL &= "[InviatoFileCaComm] [bit] NULL,"
                    XSQL &= "[InviatoFileC] [bit] NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' The detail table uses varchar, which is non-Unicode, for its codes and
                    ' description, while its head table uses nvarchar.
                    XSQL &= "CREATE TABLE [dbo].[DatiOutOfPocketCorpo]("
                    XSQL &= "[idDettaglio] [Int] IDENTITY(1, 1) Not NULL,"
                    ' idTestata is NOT NULL, so every detail row must name a head row id when
                    ' inserted.
                    XSQL &= "[idTestata] [Int] Not NULL,"
                    XSQL &= "[codProdPrest] [varchar](15) NULL,"
                    XSQL &= "[descrizioneEsame] [varchar](120) NULL,"
                    XSQL &= "[codbranca] [varchar](3) NULL,"
                    ' qtaErogata is a nullable int with no default or range check.
                    XSQL &= "[qtaErogata] [Int] NULL,"
                    XSQL &= "[codCatalogoPrescr] [varchar](15) NULL,"
                    XSQL &= "[codNomenclNaz] [varchar](15) NULL,"
                    XSQL &= "[InviatoFileC] [bit] NULL,"
                    XSQL &= "[InviatoFileCaComm] [bit] NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' NotificheCUPTestata is created here. The 2600 block later adds
                    ' LavorazioneAutomatica to it, so this block must have run first.
                    XSQL &= "CREATE TABLE [dbo].[NotificheCUPTestata]("
                    XSQL &= "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
                    ' TipoMovimento is NOT NULL with no default, so every insert must supply it.
                    XSQL &= "[TipoMovimento] [Int] Not NULL,"
                    XSQL &= "[bookingCode] [nvarchar](50) NULL,"
                    XSQL &= "[oldBookingCode] [nvarchar](50) NULL,"
                    XSQL &= "[oldBookingMovingReason] [nvarchar](100) NULL,"
                    XSQL &= "[contactEmail] [nvarchar](70) NULL,"
                    XSQL &= "[contactphoneNumber] [nvarchar](20) NULL,"
                    XSQL &= "[externalDiaryId] [nvarchar](50) NULL,"
                    XSQL &= "[personIdentifier] [nvarchar](50) NULL,"
                    XSQL &= "[supplyModeId] [nvarchar](20) NULL,"
                    ' NotificaLavorata and OperatoreLavorazione are ints that start NULL, since
                    ' they have no default. DataLavorazione and DataNotifica are nullable as well.
                    XSQL &= "[NotificaLavorata] [Int] NULL,"
                    XSQL &= "[OperatoreLavorazione] [Int] NULL,"
                    XSQL &= "[DataLavorazione] [DateTime] NULL,"
                    XSQL &= "[DataNotifica] [DateTime] NULL,"
                    XSQL &= "[preBookingCode] [nvarchar](50) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' NotificheCUPCorpo repeats bookingCode at the same width as the head table,
                    ' 50, and keeps a scheduledDateTime for each row.
                    XSQL &= "CREATE TABLE [dbo].[NotificheCUPCorpo]("
                    XSQL &= "[idProg] [Int] IDENTITY(1, 1) Not NULL,"
                    XSQL &= "[idTestata] [Int] Not NULL,"
                    XSQL &= "[bookingCode] [nvarchar](50) NULL,"
                    XSQL &= "[admissionCode] [nvarchar](70) NULL,"
                    XSQL &= "[curCode] [nvarchar](20) NULL,"
                    XSQL &= "[prescriptionNumber] [nvarchar](50) NULL,"
                    XSQL &= "[scheduledDateTime] [DateTime] NULL,"
                    ' Lavorato is a nullable int with no default, just like NotificaLavorata in
                    ' the head table.
                    XSQL &= "[Lavorato] [Int] NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' BudgetAnnuale has one id, a required idProprietario and yearly figures.
                    ' Nothing prevents two rows for the same owner and year.
                    XSQL &= "CREATE TABLE [dbo].[BudgetAnnuale]("
                    XSQL &= "[id] [Int] IDENTITY(1, 1) Not NULL,"
                    ' idProprietario is NOT NULL with no default, so every insert must supply it.
                    XSQL &= "[idProprietario] [Int] Not NULL,"
                    XSQL &= "[AnnoGestione] [int] NULL,"
                    XSQL &= "[NEsami] [int] NULL,"
                    ' Decimal(16,2) holds 14 digits before the point and two after.
                    XSQL &= "[Lordo] [decimal](16,2) NULL,"
                    XSQL &= "[Netto] [decimal](16,2) NULL,"
                    XSQL &= "[FRegione] [decimal](16,2) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    ' This is the last step of the 2510 block.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2520. It adds two columns to Utenti.
                If CInt(XVersioneDB) < 2520 Then
                    ' DataScadenzaPassword has no default and stays NULL for existing users; only
                    ' the flag is set to 0 below.
                    XSQL = "Alter Table Utenti Add DataScadenzaPassword DateTime NULL,CambioPasswordProssimoAccesso int NULL Default(0)"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Only the int flag is set on existing users. After this, 0 is stored on every
                    ' existing row.
                    XSQL = "Update Utenti Set CambioPasswordProssimoAccesso=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2540. It adds five columns to RicetteErogate
                ' at once.
                If CInt(XVersioneDB) < 2540 Then
                    ' The two date columns stay NULL for existing rows. ErogatoCUP has no default,
                    ' so later inserts that omit it store NULL, while existing rows are set to 0
                    ' below.
                    XSQL = "Alter Table RicetteErogate Add DataPresaInCarico DateTime NULL,IdOperatorePresaInCarico int NULL Default(0),DataErogazione DateTime NULL,IdOperatoreErogato int NULL Default(0),ErogatoCUP bit NULL"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Existing prescriptions get 0 in both operator ids and in ErogatoCUP, and
                    ' NULL stays in the two date columns.
                    XSQL = "Update RicetteErogate Set IdOperatorePresaInCarico=0,IdOperatoreErogato=0,ErogatoCUP=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2600. It creates LavorazioneAutomaticaCUP and
                ' extends NotificheCUPTestata.
                If CInt(XVersioneDB) < 2600 Then
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' LavorazioneAutomaticaCUP has three nullable columns and no identity or key,
                    ' so rows are told apart only by their values.
                    XSQL &= "CREATE TABLE [dbo].[LavorazioneAutomaticaCUP]("
                    XSQL &= "[IdUtente] [Int] NULL,"
                    XSQL &= "[DataOraInizio] [DateTime] NULL,"
                    XSQL &= "[NomeComputer] [nvarchar](40) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' This alters NotificheCUPTestata, which the 2510 block creates, so that block
                    ' must run before this one.
                    XSQL = "Alter Table NotificheCUPTestata Add LavorazioneAutomatica Int NULL default(0)"
                    ' The new column defaults to 0 for rows inserted later.
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' Existing notifications are set to 0, the same value the default gives new
                    ' rows.
                    XSQL = "Update NotificheCUPTestata Set LavorazioneAutomatica=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2620. It adds two columns to Proprietari and
                ' one flag to DocumentiFiscali.
                If CInt(XVersioneDB) < 2620 Then
                    ' RegimeFiscaleFE is given neither NULL nor NOT NULL, so bridator nullability
                    ' follows the session's ANSI_NULL_DFLT setting. New rows default to '', while
                    ' existing rows are set to 'RF01' below.
                    XSQL = "Alter Table Proprietari Add ProgressivoInvioFE Int NULL default(0),RegimeFiscaleFE nvarchar(4) default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Worked case: a Proprietari row that exists at upgrade time ends with
                    ' ProgressivoInvioFE 0 and RegimeFiscaleFE 'RF01'. A row inserted later
                    ' without these values gets 0 and ''.
                    XSQL = "Update Proprietari Set ProgressivoInvioFE=0,RegimeFiscaleFE='RF01'"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' EsportatoB2B is a nullable bit defaulting to 0 for rows inserted later.
                    XSQL = "Alter Table DocumentiFiscali Add EsportatoB2B bit NULL default(0)"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' Every existing DocumentiFiscali row is marked 0.
                    XSQL = "Update DocumentiFiscali Set EsportatoB2B=0"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                End If
                ' Runs for any stored version under 2633. It adds agenda slots 4 to 6 to both
                ' Proprietari and MediciStruttura.
                If CInt(XVersioneDB) < 2633 Then
                    ' None of these columns states NULL or NOT NULL either, so their nullability
                    ' also follows the session setting.
                    XSQL = "Alter Table Proprietari Add IdAgendaCUP4 nvarchar(30) default(''),IdAgendaCUP5 nvarchar(30) default(''),IdAgendaCUP6 nvarchar(30) default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The three new Proprietari columns are set to '' on existing rows.
                    XSQL = "Update Proprietari Set IdAgendaCUP4='',IdAgendaCUP5='',IdAgendaCUP6=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The same three slots are added to MediciStruttura, with the same width of 30
                    ' and default of ''.
                    XSQL = "Alter Table MediciStruttura Add IdAgendaCup4 nvarchar(30) default(''),IdAgendaCup5 nvarchar(30) default(''),IdAgendaCup6 nvarchar(30) default('')"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The three new MediciStruttura columns are set to '' on existing rows.
                    XSQL = "Update MediciStruttura Set IdAgendaCup4='',IdAgendaCup5='',IdAgendaCup6=''"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Runs for any stored version under 2650. It reshapes CartellaClinica_Anagrafica,
                ' adds a column and a table, makes sure Preventivi_Testa has TipoPagamento and
                ' indexes Referti.
                If CInt(XVersioneDB) < 2650 Then
                    ' Each Alter Column fails if any stored value is longer than 150 characters.
                    ' All of these statements travel in one command.
                    XSQL = "Alter Table [CartellaClinica_Anagrafica] Alter Column Disfunzioni nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Protesi nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Handicap nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Interventi nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Vaccinazioni nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Infettive nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Patologie nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Farmaci nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Allergie nvarchar(150) null;"
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Alter Column Raccomandazioni nvarchar(150) null;"
                    ' Dropping Terapie discards whatever it held; no statement here copies it into
                    ' Terapia1 to Terapia6.
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Drop Column Terapie;"
                    ' The trailing comma carries the column list onto the next appended piece, so
                    ' both pieces form one ALTER statement.
                    XSQL &= "Alter Table [CartellaClinica_Anagrafica] Add Diagnosi nvarchar(200) null default(''),AnamnesiFamiliare nvarchar(200) null default(''),Terapia1 nvarchar(200) null default(''),Terapia2 nvarchar(200) null default(''),Terapia3 nvarchar(200) null default(''),Terapia4 nvarchar(200) null default(''),Terapia5 nvarchar(200) null default(''),Terapia6 nvarchar(200) null default(''),"
                    ' This piece closes the ADD list begun on the previous line. Its semicolon
                    ' ends the whole batch that started with the first Alter Column.
                    XSQL &= "PressioneArteriosa nvarchar(20) null default(''),FrequenzaCardiaca nvarchar(20) null default('');"
                    ' The ten Alter Column statements, the Drop and the Add all reach the server
                    ' in this single call.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' AnnoDocumento has no default, so every existing and new row holds NULL until
                    ' a value is written.
                    XSQL = "Alter Table [CartellaClinica_Prestazioni] Add AnnoDocumento int null;"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    XSQL = "SET ANSI_NULLS ON;"
                    XSQL &= "SET QUOTED_IDENTIFIER ON;"
                    ' Cartella_Descrizione_Terapie has a required IdStruttura and eight
                    ' nvarchar(50) text columns. CartellaClinica_Anagrafica gets six Terapia
                    ' columns of 200 characters in this same block.
                    XSQL &= "CREATE TABLE [dbo].[Cartella_Descrizione_Terapie]("
                    XSQL &= "[IdStruttura] [int] not NULL,"
                    XSQL &= "[Terapia1] [nvarchar](50) NULL,"
                    XSQL &= "[Terapia2] [nvarchar](50) NULL,"
                    XSQL &= "[Terapia3] [nvarchar](50) NULL,"
                    XSQL &= "[Terapia4] [nvarchar](50) NULL,"
                    XSQL &= "[Terapia5] [nvarchar](50) NULL,"
                    XSQL &= "[Terapia6] [nvarchar](50) NULL,"
                    XSQL &= "[Terapia7] [nvarchar](50) NULL,"
                    XSQL &= "[Terapia8] [nvarchar](50) NULL"
                    XSQL &= ") ON [PRIMARY]"
                    ' The table has no key, so nothing stops two rows with the same IdStruttura.
                    EseguiComandoSql(Conn, XSQL, Nothing)
                    ' The text returned by ReadFieldsTable for Preventivi_Testa is searched with a
                    ' plain substring test, and it is read through the connection string rather
                    ' than Conn. The add and fill run only when "TipoPagamento" does not occur in
                    ' it, which skips databases that already got the column in the 2000 block.
                    Dim XAs As String = SqlHelper.ReadFieldsTable(GetConnectionString, "Preventivi_Testa", False)
                    ' Worked case: a database at 1999 gets TipoPagamento from the 2000 block in
                    ' this same run. The text read here then contains "TipoPagamento" and the If
                    ' is skipped. A database that lacks the column gets it added and filled here.
                    If Not XAs.Contains("TipoPagamento") Then
                        XSQL = "Alter Table Preventivi_Testa Add TipoPagamento int NULL Default(0)"
                        ' The ALTER and the Update here are the same two statements as in the 2000
                        ' block.
                        EseguiComandoSql(Conn, XSQL, Nothing)
                        XSQL = "Update Preventivi_Testa Set TipoPagamento =0"
                        EseguiComandoSql(Conn, XSQL, Nothing)
                    End If
                    ' The index is not declared UNIQUE; idReferto is an identity column, which
                    ' gives new rows distinct values.
                    XSQL = "CREATE CLUSTERED INDEX [Idx-01] ON [dbo].[Referti]"
                    XSQL &= " ("
                    XSQL &= " [idReferto] Asc"
                    ' DROP_EXISTING = OFF means the CREATE fails if an index named Idx-01 already
                    ' exists on Referti. ONLINE = OFF keeps the table locked while the index is
                    ' built.
                    XSQL &= " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, OPTIMIZE_FOR_SEQUENTIAL_KEY = OFF) ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    ' The SET is sent in the same batch as the CREATE INDEX, so ANSI_PADDING is ON
                    ' for the session when the index on CFPaziente is built.
                    XSQL = "SET ANSI_PADDING ON;"
                    ' The key order is IdStruttura, IdMedicoRefertante, CFPaziente. A seek on this
                    ' index needs a condition on IdStruttura, the leading column.
                    XSQL &= "CREATE NONCLUSTERED INDEX [Idx-02] ON [dbo].[Referti]"
                    XSQL &= " ("
                    XSQL &= " [IdStruttura] Asc,"
                    XSQL &= " [IdMedicoRefertante] ASC,"
                    XSQL &= " [CFPaziente] Asc"
                    XSQL &= " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, OPTIMIZE_FOR_SEQUENTIAL_KEY = OFF) ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "CREATE CLUSTERED INDEX [Idx-01] ON [dbo].[Referti]"
                    XSQL &= " ("
                    XSQL &= " [idReferto] Asc"
                    XSQL &= " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, OPTIMIZE_FOR_SEQUENTIAL_KEY = OFF) ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)

                    XSQL = "SET ANSI_PADDING ON;"
                    XSQL &= "CREATE NONCLUSTERED INDEX [Idx-02] ON [dbo].[Referti]"
                    XSQL &= " ("
                    XSQL &= " [IdStruttura] Asc,"
                    XSQL &= " [IdMedicoRefertante] ASC,"
                    XSQL &= " [CFPaziente] Asc"
                    XSQL &= " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, OPTIMIZE_FOR_SEQUENTIAL_KEY = OFF) ON [PRIMARY]"
                    EseguiComandoSql(Conn, XSQL, Nothing)
                End If
                ' Reached only after every due block has succeeded. It stores the digit string,
                ' for example "2650", which the next start reads back and compares. Moving this
                ' write earlier would record a partly applied upgrade as done.
                XSQL = "Update Versione Set VersionePrg='" & XVersioneSoft.ToString() & "'"
                ' The version write goes through the same Conn as every upgrade step, and the
                ' quoted value is the dot-free digit string built at the start.
                EseguiComandoSql(Conn, XSQL, Nothing)
                ' Shown only on full success; a failure above ends without any message.
                Messaggi.Info("Adeguamento database alla versione: " & XVersioneSoft.ToString() & " eseguita correttamente.", "Messaggio...")
            Catch ex As Exception
            Finally
                ' The connection is closed whether the upgrade finished or stopped part way. The
                ' method then returns to its caller with nothing to show whether any block ran.
                If Conn.State = ConnectionState.Open Then Conn.Close()
            End Try
        End If
    End Sub

End Class
