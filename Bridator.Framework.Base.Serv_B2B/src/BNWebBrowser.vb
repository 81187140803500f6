' Shows an electronic invoice XML file rendered through one of two XSL style sheets and lets the
' user browse, preview, print, save and export its attachments. The constructor copies the invoice
' into a per-instance temp folder, writes a styled copy and an HTML string for each sheet, then
' parses the invoice (standard schema first, simplified schema as fallback) to write attachments
' into numbered body folders and fill the attachment tree, extracting .zip/.rar archives as child
' nodes. _XML_Load points webXml at the chosen styled copy, and webXml_DocumentCompleted can
' replace that page with the HTML string. trwAttachments_AfterSelect picks a viewer from the
' file's MimeType, converting Excel, Word and RTF to PDF next to the file. Toolbar events route
' zoom, print, Excel export, style switching and attachment saving through shared state
' (_strPathTmp, _objStyle, _enTipoView, _strFileNameAllegato), and FormClosed releases the viewers
' and deletes the temp folder.
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Xml.Xsl
Imports RALNELIA.B2B.Library.InvoicingBaseTypes

Public Class BNWebBrowser

#Region " Private Member "

	''' <summary>
	''' Per-instance working folder, built in _New as the system temp path plus "B2BView_" and the
	''' current ticks. Every style sheet, styled XML, extracted attachment, generated PDF and export
	''' is written beneath it, and FormClosed deletes it recursively.
	''' </summary>
	Private _strPathTmp As String = ""

	''' <summary>
	''' Paths of the styled XML copies, named with the style number as prefix. The second stays
	''' empty when the invoice only parses as simplified, and _XML_Load uses that to fall back to
	''' the first style.
	''' </summary>
	Private _strFileXml_0 As String = ""
	Private _strFileXml_1 As String = ""

	''' <summary>
	''' These strings serve both as toolbar tool keys and as captions, and TlbMgr_ToolClick matches
	''' clicks against them.
	''' </summary>
	Private Const _strKEY_STYLE_0 As String = "Stile assosoftware"
	Private Const _strKEY_STYLE_1 As String = "Stile ministeriale"

	Private Const _strKEY_ExportExcel As String = "Esporta in formato excel"

	' Dictionary per garantire l'univocità dell'estenzione del file
	Private _aobjZipExt As Dictionary(Of String, Boolean) = Nothing

#End Region


#Region " Toolbar "

	''' <summary>
	''' Lower bound applied by _Toolbar_CalculateWithPlaceHolder, so the spacer never shrinks below
	''' 40 pixels however narrow the form gets.
	''' </summary>
	Private Const _intMinWidthPlaceHolder As Integer = 40

	Private Const _strKey_PlaceHolder As String = "PlaceHolder"
	Private Const _strKey_Funzioni As String = "Funzioni"
	Private Const _strKey_Stampa As String = "Stampa"
	Private Const _strKey_AumentaZoom As String = "AumentaZoom"
	Private Const _strKey_DiminuisciZoom As String = "DiminuisciZoom"
	Private Const _strKey_Esci As String = "Esci"
	Private Const _strKey_LarghPag As String = "LarghezzaPagina"
	Private Const _strKey_Toolbar As String = "tlbVisualizzatore"
	Private Const _strKey_SalvaAllegati As String = "Salva Allegati"

#End Region

	''' <summary>
	''' Caption shared by every message box raised while opening or saving attachments.
	''' </summary>
	Private Const _strTITOLO_MSG As String = "WebBrowser - allegato"

	''' <summary>
	''' Viewer chosen for the last selected attachment. Zoom and print in the attachments tab branch
	''' on it, so before any selection it holds the enum's default value.
	''' </summary>
	Private _enTipoView As MimeType.ViewerType

#Region " Zoom "

	Private Enum ZoomType
		More
		Less
		SetFactor
	End Enum

	''' <summary>
	''' With these limits the zoom combo gets 12 entries: 25, 50, 75 and so on up to 300, each shown
	''' as "N %".
	''' </summary>
	Private Const _intMin As Integer = 25
	Private Const _intMax As Integer = 300
	Private Const _intZoomStep As Integer = 25

#End Region

	''' <summary>
	''' Last applied zoom, or the value restored by setBNWebBrowserStatus. When non-zero,
	''' webXml_DocumentCompleted reapplies it after every page load, so switching style keeps the
	''' zoom.
	''' </summary>
	Private _intCustomZoom As Integer

	''' <summary>
	''' Reset by _XML_Load and set once webXml_DocumentCompleted has replaced the page with the HTML
	''' string. Setting DocumentText raises DocumentCompleted again, and this flag stops a second
	''' replacement.
	''' </summary>
	Private _bolHtmlForced As Boolean
	''' <summary>
	''' The placeholder takes a drive or root path. When a file exists at the resulting path, the
	''' invoice is shown from the HTML string rather than through the style sheet.
	''' </summary>
	Private Const _str_PATH_file_force As String = "{0}\EVOL-STD\ComponentiCondivisi\B2B\forcehtml"

	''' <summary>
	''' Full path of the selected attachment, taken from the tree node's Tag. Printing in the
	''' attachments tab uses it.
	''' </summary>
	Private _strFileNameAllegato As String

	''' <summary>
	''' When non-empty, webXml_DocumentCompleted looks for the "forcehtml" file directly in this
	''' folder instead of building the path from the format above.
	''' </summary>
	Public AppPath As String = String.Empty

	''' <summary>
	''' Shows the whole invoice with every body's attachments. InitializeComponent must run first
	''' because _New uses the designer's controls.
	''' </summary>
	Public Sub New(ByVal strFileNameXml As String, ByVal objStyle As StyleSheet_Type.Sheet_Type)
		MyBase.New()
		InitializeComponent()

		_New(strFileNameXml, objStyle)
	End Sub
	''' <summary>
	''' The extra index picks a single body whose attachments alone are listed. The rendered invoice
	''' still contains every body.
	''' </summary>
	Public Sub New(ByVal strFileNameXml As String, ByVal objStyle As StyleSheet_Type.Sheet_Type, intNumCurrIdBody As Integer)
		MyBase.New()
		InitializeComponent()

		_New(strFileNameXml, objStyle, intNumCurrIdBody)
	End Sub

	''' <summary>
	''' Order matters here. Toolbar items are added with events off, the temp folder exists before
	''' any file is written, the styled files and HTML strings are built before the attachments, and
	''' _XML_Load runs last because it needs both.
	''' </summary>
	Private Sub _New(ByVal strFileNameXml As String, ByVal objStyle As StyleSheet_Type.Sheet_Type, Optional intNumCurrIdBody As Integer = -1)

		' The default of -1 means the whole invoice. Any value of 0 or more must be a valid index
		' into the body array, because it is used directly below.
		Dim bolInvioLotto As Boolean = intNumCurrIdBody > -1

		Me.Text = strFileNameXml

		tlbMgr.EventManager.AllEventsEnabled = False

		Dim cbo As Infragistics.Win.UltraWinToolbars.ComboBoxTool = CType(tlbMgr.Tools(_strKey_LarghPag), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
		Dim intFor As Integer

		Dim objXmlStd As FatturaPA.FatturaElettronicaType
		Dim objXmlSemplificata As FatturaSemplificata.FatturaElettronicaType

		Dim strPathFileTmp As String
		' Each item stores the integer zoom as its value and shows text such as "75 %".
		' TlbMgr_ToolValueChanged reads that value back as an integer.
		For intFor = _intMin To _intMax Step _intZoomStep
			cbo.ValueList.ValueListItems.Add(intFor, intFor.ToString & " %")
		Next intFor

		Call _Toolbar_AddButton_StyleXsl()
		Call _Toolbar_AddButton_ExportXls()

		tlbMgr.EventManager.AllEventsEnabled = True

		' For example, a temp path "C:\Temp\" and ticks 123 give the folder "C:\Temp\B2BView_123".
		' The tick suffix keeps folders from separate viewers apart.
		_strPathTmp = IO.Path.GetTempPath
		If Not _strPathTmp.EndsWith("\") Then _strPathTmp += "\"
		_strPathTmp += "B2BView_" & Now.Ticks
		IO.Directory.CreateDirectory(_strPathTmp)

		' Carico la fattura
		objXmlStd = Nothing
		objXmlSemplificata = Nothing

		' The simplified reader is tried only when the standard one returns Nothing. Every later
		' branch tests objXmlStd alone to decide which schema applies.
		objXmlStd = Bridator.Framework.Base.Serv_B2B.ServiziB2B.ReadXml(strFileNameXml, Nothing)
		If objXmlStd Is Nothing Then objXmlSemplificata = Bridator.Framework.Base.Serv_B2B.ServiziB2B.ReadXmlSemplificata(strFileNameXml, Nothing)

		' The cut-down object only drives the attachment list. The file copied below and rendered
		' by the style sheets is the unmodified original, with all bridator bodies.
		If bolInvioLotto Then
			' The body array is replaced by a one-element array holding the chosen body. An index
			' past the end raises IndexOutOfRangeException here.
			If objXmlStd Is Nothing Then
				Dim objBody As FatturaSemplificata.FatturaElettronicaBodyType() = objXmlSemplificata.FatturaElettronicaBody
				objXmlSemplificata.FatturaElettronicaBody = New FatturaSemplificata.FatturaElettronicaBodyType() {objBody(intNumCurrIdBody)}
			Else
				Dim objBody As FatturaPA.FatturaElettronicaBodyType() = objXmlStd.FatturaElettronicaBody
				objXmlStd.FatturaElettronicaBody = New FatturaPA.FatturaElettronicaBodyType() {objBody(intNumCurrIdBody)}
			End If
		End If

		' The copy keeps the original file name, overwrites any earlier copy, and is the input for
		' both style sheets.
		strPathFileTmp = String.Format("{0}\{1}", _strPathTmp, New FileInfo(strFileNameXml).Name)
		File.Copy(strFileNameXml, strPathFileTmp, True)

		' Costruisco i path
		_strFileXml_0 = _Xml_CreateXslStyle(strPathFileTmp, 0, StyleSheet_Type.Sheet_Type.Ministeriale)
		' The second style is built only for a standard invoice. For a simplified one its menu
		' item is disabled and _strFileXml_1 stays empty.
		If objXmlStd Is Nothing Then
			If tlbMgr.Tools.Exists(_strKEY_STYLE_1) Then tlbMgr.Tools(_strKEY_STYLE_1).SharedProps.Enabled = False
		Else
			_strFileXml_1 = _Xml_CreateXslStyle(strPathFileTmp, 1, StyleSheet_Type.Sheet_Type.Assosoftware)
		End If

		' Dictionary per garantire l'univocità dell'estenzione del file
		_aobjZipExt = New Dictionary(Of String, Boolean)
		' Keys are lower-case, matching the ToLower in _File_IsArchive. Only these two extensions
		' count as archives when an attachment declares no compression algorithm.
		_aobjZipExt.Add(".zip", True)
		_aobjZipExt.Add(".rar", True)

		'Carico gli allegati
		If objXmlStd Is Nothing Then
			_Allegati_Create(objXmlSemplificata)
		Else
			_Allegati_Create(objXmlStd)
		End If

		'Carico il file
		_XML_Load(objStyle)

	End Sub

	''' <summary>
	''' _bolHtmlForced is reset so webXml_DocumentCompleted can decide afresh for the new page. A
	''' request for the second style falls back to the first when that style was never built.
	''' </summary>
	Private Sub _XML_Load(ByVal objStyle As StyleSheet_Type.Sheet_Type)
		' Carico il Browser
		_bolHtmlForced = False
		If objStyle = StyleSheet_Type.Sheet_Type.Assosoftware AndAlso String.IsNullOrEmpty(_strFileXml_1) Then objStyle = StyleSheet_Type.Sheet_Type.Ministeriale
		' Any other style value leaves the browser on its current page but is still stored in
		' _objStyle.
		Select Case objStyle
			Case StyleSheet_Type.Sheet_Type.Ministeriale : webXml.Url = New Uri(_strFileXml_0)
			Case StyleSheet_Type.Sheet_Type.Assosoftware : webXml.Url = New Uri(_strFileXml_1)
		End Select

		' webXml_DocumentCompleted, raised after navigation, reads _objStyle to pick the matching
		' HTML string, so it is set on every call.
		_objStyle = objStyle
		_ShowHtmlAsText(objStyle)

	End Sub

	''' <summary>
	''' Where the browser control has no engine (Mono), the invoice's HTML is shown as text.
	''' </summary>
	Private _txtHtml As TextBox

	''' <summary>
	''' Returns at once unless the Mono runtime type is present. The text box is created once,
	''' docked over the XML tab and reused, and it shows an empty text when the transform failed.
	''' </summary>
	Private Sub _ShowHtmlAsText(ByVal objStyle As StyleSheet_Type.Sheet_Type)
		If Type.GetType("Mono.Runtime") Is Nothing Then Return
		If _txtHtml Is Nothing Then
			_txtHtml = New TextBox With {.Name = "txtHtml", .Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}
			TabPageDocXml.Controls.Add(_txtHtml)
			_txtHtml.BringToFront()
		End If
		_txtHtml.Text = If(objStyle = StyleSheet_Type.Sheet_Type.Assosoftware, _strFileHtml_1, _strFileHtml_0)
	End Sub

	''' <summary>
	''' Copies the style sheet resource to the temp folder as UTF-8, then writes a copy of the XML
	''' with an xml-stylesheet instruction pointing at it. That instruction goes right after the XML
	''' declaration when the first line has one, otherwise it becomes the first line. Returns the
	''' copy's path and also stores the HTML string for this style number.
	''' </summary>
	Private Function _Xml_CreateXslStyle(ByVal strFileXml As String, ByVal intNumStyle As Integer, ByVal objStyle As StyleSheet_Type.Sheet_Type) As String

		Dim objUTF8 As System.Text.Encoding = System.Text.Encoding.UTF8
		'Prelevo originale e lo incollo su temp
		Dim objStyleSheet As New StyleSheet_Type(objStyle)
		Dim strPathStyle As String = String.Format("{0}\{1}", _strPathTmp, objStyleSheet.StyleName)
		Dim objStream As System.IO.Stream = Nothing
		objStream = objStyleSheet.StyleStream
		' When the sheet has no stream, no style file is written. The instruction still names
		' strPathStyle, and _TransformXMLToHTML then fails and stores an empty HTML string.
		If Not (objStream Is Nothing) Then
			Dim oSR As New System.IO.StreamReader(objStream, objUTF8)
			System.IO.File.WriteAllText(strPathStyle, oSR.ReadToEnd(), objUTF8)
			oSR.Close()
			objStream.Close()
		End If

		Dim lstLines As New List(Of String)
		' The file must contain at least one line, because lstLines(0) is read without a check.
		lstLines.AddRange(System.IO.File.ReadAllLines(strFileXml, objUTF8))

		Dim intIndex As Integer = lstLines(0).IndexOf("?>")

		If (intIndex > -1) Then

			' For a first line `<?xml version="1.0"?><a>`, "?>" sits at index 19. The declaration
			' is the first 21 characters, "<a>" becomes strOthers, and the line is rebuilt as
			' declaration, stylesheet instruction and "<a>" on three lines.
			Dim strFirstTag As String = lstLines(0).Substring(0, intIndex + 2)
			Dim strOthers As String = String.Empty

			If (lstLines(0).Length > (intIndex + 2)) Then strOthers = lstLines(0).Substring(intIndex + 2)

			lstLines(0) = strFirstTag _
								  & System.Environment.NewLine _
								  & String.Format("<?xml-stylesheet type=""text/xsl"" href=""{0}""?>", strPathStyle) _
								  & If(String.IsNullOrEmpty(strOthers), String.Empty, System.Environment.NewLine) _
								  & strOthers

		Else
			lstLines.Insert(0, String.Format("<?xml-stylesheet type=""text/xsl"" href=""{0}""?>", strPathStyle))
		End If

		' Create the xml file
		Dim strPathXML As String = String.Format("{0}\{1}{2}", _strPathTmp, intNumStyle, New System.IO.FileInfo(strFileXml).Name)
		System.IO.File.WriteAllLines(strPathXML, lstLines.ToArray, objUTF8)

		' Creo versione HTML del file
		_TransformXMLToHTML(intNumStyle, strFileXml, strPathStyle)

		Return strPathXML
	End Function

	''' <summary>
	''' Derives the file names from the current style's copy by lowercasing it and replacing ".xml":
	''' "&lt;tmp&gt;\0inv.xml" gives "&lt;tmp&gt;\0inv.csv" and then "&lt;tmp&gt;\0inv.xlsx". The
	''' CSV is extracted from the page currently rendered in webXml.
	''' </summary>
	Private Sub _Html_to_Excel()
		Dim strFileXml As String = String.Empty
		Select Case _objStyle
			Case StyleSheet_Type.Sheet_Type.Ministeriale : strFileXml = Replace(_strFileXml_0.ToLower, ".xml", ".csv")
			Case StyleSheet_Type.Sheet_Type.Assosoftware : strFileXml = Replace(_strFileXml_1.ToLower, ".xml", ".csv")
		End Select

		HtmlToCsv.ExtractCsvFromHtml(webXml, strFileXml)

		Dim strFileDestino As String = Replace(strFileXml.ToLower, ".csv", ".xlsx")

		' The loop runs once. It deletes an old workbook, and if that fails it reports the file as
		' in use and abandons the export.
		Do
			Try
				If File.Exists(strFileDestino) Then File.Delete(strFileDestino)
			Catch ex As Exception
				MessageBox.Show("Il file excel è in uso da un altro processo.", "WebBrowser", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
				Return
			End Try
			Exit Do
		Loop

		' Up to 10 attempts, 100 ms apart, to open the CSV and save it as .xlsx. Each failed
		' attempt disposes its engine, and if all fail no workbook exists, so the "no data"
		' message appears below.
		Dim intRetry As Integer = 0
		While intRetry < 10
			Dim excelEngine As Syncfusion.XlsIO.ExcelEngine = Nothing
			Try
				excelEngine = New Syncfusion.XlsIO.ExcelEngine

				Dim application As Syncfusion.XlsIO.IApplication = excelEngine.Excel
				Dim workbook As Syncfusion.XlsIO.IWorkbook = application.Workbooks.Open(strFileXml)
				Dim worksheet As Syncfusion.XlsIO.IWorksheet = workbook.Worksheets(0)

				' Columns and rows are autofitted both before and after WrapText is enabled, so
				' the sizes are recomputed for the wrapped text.
				worksheet.UsedRange.AutofitColumns()
				worksheet.UsedRange.AutofitRows()
				worksheet.UsedRange.WrapText = True
				worksheet.UsedRange.AutofitColumns()
				worksheet.UsedRange.AutofitRows()

				application.DefaultVersion = Syncfusion.XlsIO.ExcelVersion.Excel2013
				workbook.Version = Syncfusion.XlsIO.ExcelVersion.Excel2013

				'Save and close the workbook
				workbook.SaveAs(strFileDestino)

				workbook.Close()
				excelEngine.Dispose()

			Catch ex As Exception
				If excelEngine IsNot Nothing Then excelEngine.Dispose()
				intRetry += 1
				Threading.Thread.Sleep(100)
				Continue While
			End Try
			Exit While
		End While

		' With the DbUnico setting, the workbook is handed to an external launcher with the
		' "OnLocal" argument in a hidden window. Otherwise it is opened through the shell's file
		' association.
		If File.Exists(strFileDestino) Then

			' Gestione export tramite SAAS
			If (Bridator.Framework.Base.Serv_DefBase.DbConfig.ReadDbSetting().DbUnico) Then

				Dim objSaasProcess As New Process()

				objSaasProcess.StartInfo.FileName = "SaasFileLauncher.Exe"
				objSaasProcess.StartInfo.Arguments = """" & strFileDestino & """ " & "OnLocal"
				objSaasProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

				objSaasProcess.StartInfo.WorkingDirectory = IO.Path.GetDirectoryName(strFileDestino)
				objSaasProcess.Start()


			Else
				Process.Start("""" & strFileDestino & """")
			End If

		Else
			MessageBox.Show("Nessun dato da esportare", "WebBrowser", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
		End If

	End Sub

	''' <summary>
	''' Creates one folder per body, numbered from 1, and writes each non-empty attachment into it.
	''' Each attachment gets a tree node whose Tag holds its full path, and archives gain extracted
	''' children. The first attachment of body 1 whose description contains "AL01" becomes the
	''' preferred node, and that node decides which tab and which attachment are shown first.
	''' </summary>
	Private Sub _Allegati_Create(ByVal objXml As FatturaPA.FatturaElettronicaType)
		Dim treeNodePref As TreeNode = Nothing
		Dim intNumBody As Integer = 1
		For Each objBody As FatturaPA.FatturaElettronicaBodyType In objXml.FatturaElettronicaBody
			' Creo directory appoggio
			Dim dir As System.IO.DirectoryInfo = Nothing
			dir = IO.Directory.CreateDirectory(String.Format("{0}\{1}", _strPathTmp, intNumBody))

			Dim strNumDoc As String = ""
			Dim strDataDoc As String = ""

			If Not (objBody Is Nothing) AndAlso Not (objBody.DatiGenerali Is Nothing) Then
				If Not (objBody.DatiGenerali.DatiGeneraliDocumento Is Nothing) Then
					' The date text stays empty when the date is still the type's default value,
					' so the batch title shows an empty date.
					If Date.Compare(objBody.DatiGenerali.DatiGeneraliDocumento.Data, #1/1/0001#) > 0 Then strDataDoc = objBody.DatiGenerali.DatiGeneraliDocumento.Data.ToShortDateString
					strNumDoc = objBody.DatiGenerali.DatiGeneraliDocumento.Numero
				End If
			End If

			' IMPORTANTISSIMO: questo nodo lo uso solo nel caso di più lotti,
			' altrimenti si creano dei livelli di navigazione inutili.
			Dim nodeTitoloLotto As TreeNode = Nothing
			' With three bodies the tree gets root nodes "Lotto 1 …", "Lotto 2 …" and "Lotto 3 …",
			' each holding its own attachments. With one body the attachments sit at the root.
			If objXml.FatturaElettronicaBody.Length > 1 Then
				nodeTitoloLotto = trwAttachments.Nodes.Add(String.Format("Lotto {0} (fattura num. {1} del {2})", intNumBody, strNumDoc, strDataDoc))
				trwAttachments.ShowLines = True
				trwAttachments.ShowRootLines = True
			End If

			If Not (objBody.Allegati Is Nothing) Then
				For Each objAll As FatturaPA.AllegatiType In objBody.Allegati

					If (objAll.Attachment Is Nothing) OrElse (objAll.Attachment.Length = 0) Then
						Continue For
					End If

					' The trimmed name has reserved path characters replaced by spaces, so
					' "a/b.pdf" is written as "a b.pdf" inside the body folder.
					Dim strFileAll As String = String.Format("{0}\{1}", dir.FullName, _Allegati_RemoveSpecialChar(objAll.NomeAttachment.Trim))

					' Riallineo l'estensione del file se necessario

					If Not String.IsNullOrEmpty(objAll.AlgoritmoCompressione) Then

						' With algorithm "ZIP", a name "doc" is written as "doc.ZIP" and "doc.pdf"
						' is renamed "doc.ZIP", while "doc.zip" is kept. Only the rename case also
						' changes NomeAttachment, so only then does the node text show the new
						' extension.
						Dim strPointCompression As String = IIf(objAll.AlgoritmoCompressione.StartsWith("."), "", ".").ToString

						Dim objFileInfo As New FileInfo(strFileAll)

						If (String.IsNullOrEmpty(objFileInfo.Extension)) Then
							strFileAll &= String.Format("{0}{1}", strPointCompression, objAll.AlgoritmoCompressione)
						Else
							If Not objFileInfo.Extension.ToUpper.EndsWith(objAll.AlgoritmoCompressione.ToUpper) Then
								' Rimuovo eventuali doppi punti nel nome del file
								objAll.NomeAttachment = objFileInfo.Name.Substring(0, objFileInfo.Name.Length - objFileInfo.Extension.Length) & String.Format("{0}{1}", strPointCompression, objAll.AlgoritmoCompressione)
								strFileAll = String.Format("{0}\{1}", dir.FullName, _Allegati_RemoveSpecialChar(objAll.NomeAttachment))
							End If
						End If

					End If

					Try
						' A path that resolves outside the body folder is skipped without being
						' written. Any exception while writing or extracting moves on to the next
						' attachment, keeping nodes already added.
						If Not _Allegati_IsInFolder(strFileAll, dir.FullName) Then Continue For
						File.WriteAllBytes(strFileAll, objAll.Attachment)
						Dim treeNode As TreeNode = Nothing
						If nodeTitoloLotto IsNot Nothing Then
							treeNode = nodeTitoloLotto.Nodes.Add(objAll.NomeAttachment)
						Else
							treeNode = trwAttachments.Nodes.Add(objAll.NomeAttachment)
						End If
						treeNode.Tag = strFileAll

						' Only body 1 can supply the preferred node, and the first match wins.
						If intNumBody = 1 AndAlso Not String.IsNullOrEmpty(objAll.DescrizioneAttachment) Then
							If objAll.DescrizioneAttachment.ToUpper.IndexOf("AL01") > -1 Then
								If treeNodePref Is Nothing Then
									treeNodePref = treeNode
								End If
							End If
						End If

						' The same node comes back, and extracted entries are added beneath it as
						' children.
						treeNode = _Allegati_Archive(strFileAll, dir.FullName, treeNode, objAll.AlgoritmoCompressione)

					Catch ex As Exception
						Continue For
					End Try

				Next
			End If

			intNumBody += 1
		Next

		' When the preferred node is an archive that was extracted, its first entry is selected
		' instead of the archive itself.
		If Not (treeNodePref Is Nothing) Then
			' When the preferred node is an archive with extracted entries, bridator first entry is
			' selected instead.
			If treeNodePref.FirstNode IsNot Nothing Then
				trwAttachments.SelectedNode = treeNodePref.FirstNode
			Else
				trwAttachments.SelectedNode = treeNodePref
			End If
		End If

		' No root nodes removes the attachments tab. A single root node with no children hides the
		' inner tab control and, if nothing is selected, becomes the preferred node.
		Select Case trwAttachments.Nodes.Count
			Case 0
				' Rimuovo tabpage allegati
				tbc.TabPages.RemoveByKey(TabPageAttachments.Name)
			Case 1
				If (trwAttachments.Nodes(0).Nodes.Count = 0) Then
					tbcAttachments.Visible = False
					If (trwAttachments.SelectedNode Is Nothing) Then treeNodePref = trwAttachments.Nodes(0)
				End If
		End Select

		' A preferred node brings the attachments tab forward, and AfterSelect is called directly
		' with the node to load its viewer.
		If Not (treeNodePref Is Nothing) Then tbc.SelectedTab = TabPageAttachments

		If Not (treeNodePref Is Nothing) AndAlso (treeNodePref.FirstNode IsNot Nothing) Then
			trwAttachments_AfterSelect(trwAttachments, New TreeViewEventArgs(treeNodePref.FirstNode))
		ElseIf Not (treeNodePref Is Nothing) Then
			trwAttachments_AfterSelect(trwAttachments, New TreeViewEventArgs(treeNodePref))
		End If
	End Sub

	''' <summary>
	''' Same flow as the standard-schema overload, except that the preferred node itself is selected
	''' and shown even when it is an extracted archive.
	''' </summary>
	Private Sub _Allegati_Create(ByVal objXml As FatturaSemplificata.FatturaElettronicaType)
		Dim treeNodePref As TreeNode = Nothing
		Dim intNumBody As Integer = 1
		For Each objBody As FatturaSemplificata.FatturaElettronicaBodyType In objXml.FatturaElettronicaBody
			' Creo directory appoggio
			Dim dir As System.IO.DirectoryInfo = Nothing
			dir = IO.Directory.CreateDirectory(String.Format("{0}\{1}", _strPathTmp, intNumBody))

			Dim strNumDoc As String = ""
			Dim strDataDoc As String = ""

			If Not (objBody Is Nothing) AndAlso Not (objBody.DatiGenerali Is Nothing) Then
				If Not (objBody.DatiGenerali.DatiGeneraliDocumento Is Nothing) Then
					If Date.Compare(objBody.DatiGenerali.DatiGeneraliDocumento.Data, #1/1/0001#) > 0 Then strDataDoc = objBody.DatiGenerali.DatiGeneraliDocumento.Data.ToShortDateString
					strNumDoc = objBody.DatiGenerali.DatiGeneraliDocumento.Numero
				End If
			End If

			' IMPORTANTISSIMO: questo nodo lo uso solo nel caso di più lotti,
			' altrimenti si creano dei livelli di navigazione inutili.
			Dim nodeTitoloLotto As TreeNode = Nothing
			If objXml.FatturaElettronicaBody.Length > 1 Then
				nodeTitoloLotto = trwAttachments.Nodes.Add(String.Format("Lotto {0} (fattura num. {1} del {2})", intNumBody, strNumDoc, strDataDoc))
				trwAttachments.ShowLines = True
				trwAttachments.ShowRootLines = True
			End If

			If Not (objBody.Allegati Is Nothing) Then
				For Each objAll As FatturaSemplificata.AllegatiType In objBody.Allegati

					If (objAll.Attachment Is Nothing) OrElse (objAll.Attachment.Length = 0) Then
						Continue For
					End If

					' The name is sanitized exactly as in the standard overload, and the extension
					' is aligned to the declared compression algorithm in the same way.
					Dim strFileAll As String = String.Format("{0}\{1}", dir.FullName, _Allegati_RemoveSpecialChar(objAll.NomeAttachment.Trim))

					' Riallineo l'estensione del file se necessario
					If Not String.IsNullOrEmpty(objAll.AlgoritmoCompressione) Then

						Dim strPointCompression As String = IIf(objAll.AlgoritmoCompressione.StartsWith("."), "", ".").ToString

						Dim objFileInfo As New FileInfo(strFileAll)

						If (String.IsNullOrEmpty(objFileInfo.Extension)) Then
							strFileAll &= String.Format("{0}{1}", strPointCompression, objAll.AlgoritmoCompressione)
						Else
							If Not objFileInfo.Extension.ToUpper.EndsWith(objAll.AlgoritmoCompressione.ToUpper) Then
								' Rimuovo eventuali doppi punti nel nome del file
								objAll.NomeAttachment = objFileInfo.Name.Substring(0, objFileInfo.Name.Length - objFileInfo.Extension.Length) & String.Format("{0}{1}", strPointCompression, objAll.AlgoritmoCompressione)
								strFileAll = String.Format("{0}\{1}", dir.FullName, _Allegati_RemoveSpecialChar(objAll.NomeAttachment))
							End If
						End If
					End If

					Try
						' Paths outside the body folder are skipped, and exceptions move on to the
						' next attachment, as in the standard overload.
						If Not _Allegati_IsInFolder(strFileAll, dir.FullName) Then Continue For
						File.WriteAllBytes(strFileAll, objAll.Attachment)
						Dim treeNode As TreeNode = Nothing
						If nodeTitoloLotto IsNot Nothing Then
							treeNode = nodeTitoloLotto.Nodes.Add(objAll.NomeAttachment)
						Else
							treeNode = trwAttachments.Nodes.Add(objAll.NomeAttachment)
						End If
						treeNode.Tag = strFileAll

						If intNumBody = 1 AndAlso Not String.IsNullOrEmpty(objAll.DescrizioneAttachment) Then
							If objAll.DescrizioneAttachment.ToUpper.IndexOf("AL01") > -1 Then
								If treeNodePref Is Nothing Then
									treeNodePref = treeNode
								End If
							End If
						End If
						treeNode = _Allegati_Archive(strFileAll, dir.FullName, treeNode, objAll.AlgoritmoCompressione)

					Catch ex As Exception
						Continue For
					End Try

				Next
			End If

			intNumBody += 1
		Next

		If Not (treeNodePref Is Nothing) Then
			trwAttachments.SelectedNode = treeNodePref
		End If

		Select Case trwAttachments.Nodes.Count
			Case 0
				' Rimuovo tabpage allegati
				tbc.TabPages.RemoveByKey(TabPageAttachments.Name)
			Case 1
				If (trwAttachments.Nodes(0).Nodes.Count = 0) Then
					tbcAttachments.Visible = False
					If (trwAttachments.SelectedNode Is Nothing) Then treeNodePref = trwAttachments.Nodes(0)
				End If
		End Select

		If Not (treeNodePref Is Nothing) Then tbc.SelectedTab = TabPageAttachments

		If Not (treeNodePref Is Nothing) Then
			trwAttachments_AfterSelect(trwAttachments, New TreeViewEventArgs(treeNodePref))
		End If

	End Sub

	''' <summary>
	''' With no algorithm declared, only a .zip or .rar extension triggers extraction. With any
	''' algorithm declared, extraction is attempted whatever the extension. Entries are extracted
	''' into the same body folder, and only an Extracted result adds child nodes.
	''' </summary>
	Private Function _Allegati_Archive(ByVal strFileName As String, ByVal strDir As String, ByVal objNode As TreeNode, ByVal strAlgoritmoCompressione As String) As TreeNode
		If String.IsNullOrEmpty(strAlgoritmoCompressione) Then
			If Not _File_IsArchive(strFileName) Then Return objNode
		End If

		Dim objZ As New Serv_Utility.GestZip()
		Dim objExcZip As Exception = Nothing
		Dim objColZip As System.Collections.ArrayList = Nothing

		' Only when the result is Extracted are nodes added. Otherwise the attachment stays a plain
		' leaf.
		Dim enResult As Serv_Utility.GestZip.enExtractResult = objZ.DecomprimiZip(strFileName, True, True, strDir, Directory.GetDirectoryRoot(strDir), objColZip, objExcZip)
		If (enResult = Serv_Utility.GestZip.enExtractResult.Extracted) Then
			Dim strFileInArchive As String

			trwAttachments.ShowLines = True
			trwAttachments.ShowRootLines = True

			For Each strFileInArchive In objColZip
				Dim objNodeTmp As TreeNode = Nothing

				' Each extracted path is checked against the body folder before it gets a node.
				' Entries outside it are left without a node.
				If Not _Allegati_IsInFolder(strFileInArchive, strDir) Then Continue For

				objNodeTmp = objNode.Nodes.Add(New FileInfo(strFileInArchive).Name)
				objNodeTmp.Tag = strFileInArchive
				' Recursion passes an empty algorithm, so a nested entry is extracted only when
				' bridator own extension is .zip or .rar.
				objNodeTmp = _Allegati_Archive(strFileInArchive, strDir, objNodeTmp, "")

			Next
		End If

		' Non è necessaria l'eliminazione del file poiché la directory temporanea
		' viene eliminata alla chiusura del form.

		Return objNode
	End Function

	''' <summary>
	''' The folder gets exactly one trailing separator before the prefix test, so for folder
	''' "C:\t\1" the file "C:\t\1\a.pdf" passes while "C:\t\10\a.pdf" does not. The comparison
	''' ignores case, and both paths are made absolute first, so ".." segments are resolved before
	''' the test.
	''' </summary>
	Private Function _Allegati_IsInFolder(ByVal strFile As String, ByVal strFolder As String) As Boolean
		Dim strBase As String = Path.GetFullPath(strFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
		Return Path.GetFullPath(strFile).StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
	End Function

	''' <summary>
	''' The extension is lowercased before the lookup, so ".ZIP" matches. A file with no extension
	''' looks up "" and is not an archive.
	''' </summary>
	Private Function _File_IsArchive(ByVal strFileName As String) As Boolean

		' Utilizzato il contenuto di un dictionary
		' per garantire l'univocità dell'estenzione del file
		Return _aobjZipExt.ContainsKey(New FileInfo(strFileName).Extension.ToLower)

	End Function

	''' <summary>
	''' Replaces each of \ / : * ? &lt; &gt; | ' and the double quote with a space, one character at
	''' a time using 1-based InStr and Mid. "x:y?.pdf" becomes "x y .pdf", with no trimming or
	''' collapsing of spaces.
	''' </summary>
	Private Function _Allegati_RemoveSpecialChar(ByVal sStringa As String) As String
		Dim stringa As String
		Dim valore As Integer

		stringa = "\" & "/" & ":" & "*" & "?" & "<" & ">" & "|" & "'" & Chr(34)
		stringa = stringa & Chr(34)
		valore = Len(stringa)
		For index As Integer = 1 To valore
			If InStr(sStringa, Mid(stringa, index, 1)) > 0 Then
				sStringa = sStringa.Replace(Mid(stringa, index, 1), " ")
			End If
		Next

		Return sStringa
	End Function

	''' <summary>
	''' The combo is set to 100 with events off, so no zoom is applied through
	''' TlbMgr_ToolValueChanged before a page has loaded.
	''' </summary>
	Private Sub BNWebBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		tlbMgr.EventManager.AllEventsEnabled = False

		Dim cbo As Infragistics.Win.UltraWinToolbars.ComboBoxTool = CType(tlbMgr.Tools(_strKey_LarghPag), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
		cbo.Value = 100

		tlbMgr.EventManager.AllEventsEnabled = True

		' The form's client width is used as the toolbar width when sizing the placeholder.
		_Toolbar_CalculateWithPlaceHolder(Me.ClientRectangle.Width, tlbMgr.Toolbars(_strKey_Toolbar))

	End Sub

	''' <summary>
	''' Recomputes the placeholder on every resize, so the toolbar keeps filling the form's width.
	''' </summary>
	Private Sub BNWebBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		_Toolbar_CalculateWithPlaceHolder(Me.ClientRectangle.Width, tlbMgr.Toolbars(_strKey_Toolbar))
	End Sub

	''' <summary>
	''' Each viewer is released in its own Try, so a failure in one does not stop the others. The
	''' temp folder is deleted last, and if deletion fails the folder is left on disk.
	''' </summary>
	Private Sub BNWebBrowser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' Annullo il form p.p. sbloccare la directory temporanea
		Try : webXml.Url = Nothing : webXml.Dispose() : Catch ex As Exception : End Try
		Try : webViewImg.Url = Nothing : webViewImg.Dispose() : Catch ex As Exception : End Try
		Try : pdvViewPDF.Unload(True) : pdvViewPDF.Dispose() : Catch ex As Exception : End Try

		Try
			' Una cartella speciale per l'applicazione
			IO.Directory.Delete(_strPathTmp, True)
		Catch ex As Exception
			' Impossibile eliminare
		End Try

	End Sub

	''' <summary>
	''' Nodes without a Tag, such as batch titles, are ignored. For FileError or Unsupported the
	''' message is shown and both panels stay hidden, because no case below matches.
	''' </summary>
	Private Sub trwAttachments_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwAttachments.AfterSelect
		If Not (e.Node.Tag Is Nothing) Then
			_strFileNameAllegato = e.Node.Tag.ToString

			_enTipoView = MimeType.GetViewerForFile(_strFileNameAllegato)

			If (_enTipoView = MimeType.ViewerType.FileError) Then
				MessageBox.Show("Si sono verificati degli errori nell'apertura del file", _strTITOLO_MSG, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
			ElseIf (_enTipoView = MimeType.ViewerType.Unsupported) Then
				MessageBox.Show("Il formato del file indicato non è supportato", _strTITOLO_MSG, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
			End If

			pnlPDF.Visible = False
			pnlPDF.Dock = DockStyle.None
			pnlWEB.Visible = False
			pnlWEB.Dock = DockStyle.None

			Select Case _enTipoView
				Case MimeType.ViewerType.Image, MimeType.ViewerType.Text, MimeType.ViewerType.Html, MimeType.ViewerType.Xml

					pnlWEB.Visible = True
					pnlWEB.Dock = DockStyle.Fill

					' The second argument keeps navigation inside the control rather than opening
					' a new window.
					webViewImg.Navigate(New Uri(_strFileNameAllegato), False)

				Case MimeType.ViewerType.Word, MimeType.ViewerType.Excel, MimeType.ViewerType.PDF, MimeType.ViewerType.Rtf

					pnlPDF.Dock = DockStyle.Fill
					pnlPDF.Visible = True

					If _enTipoView = MimeType.ViewerType.PDF Then
						' Load the document
						Try
							pdvViewPDF.Load(_strFileNameAllegato)
						Catch ex As Exception
							MessageBox.Show("Errore durante la lettura del PDF allegato", _strTITOLO_MSG, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
						End Try

					ElseIf _enTipoView = MimeType.ViewerType.Excel Then

						' The PDF is named "<ticks>.pdf" in the attachment's folder, which sits
						' inside the temp folder. It gets no tree node, so _SaveAttachment and
						' RetAllegati never include it.
						Dim strFilePDF As String = String.Format("{0}\{1}.pdf", New FileInfo(_strFileNameAllegato).DirectoryName, Now.Ticks)

						Dim excelEngine As New Syncfusion.XlsIO.ExcelEngine
						Try
							Dim application As Syncfusion.XlsIO.IApplication = excelEngine.Excel
							Dim workbook As Syncfusion.XlsIO.IWorkbook = application.Workbooks.Open(_strFileNameAllegato, Syncfusion.XlsIO.ExcelOpenType.Automatic)

							' A conversion failure reports the error and returns before any PDF is
							' loaded, and the Finally block disposes the engine on both paths.
							Dim oPdf As New Syncfusion.ExcelToPdfConverter.ExcelToPdfConverter(workbook)
							Dim oDoc As Syncfusion.Pdf.PdfDocument = oPdf.Convert
							oDoc.Save(strFilePDF)

							oDoc.Close()
							oDoc.Dispose()
							oPdf.Dispose()
						Catch ex As Exception
							MessageBox.Show("Errore durante la lettura dell'allegato", _strTITOLO_MSG, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
							Return
						Finally
							excelEngine.Dispose()
						End Try
						Try
							pdvViewPDF.Load(strFilePDF)
						Catch ex As Exception
							MessageBox.Show("Errore durante la lettura dell'allegato", _strTITOLO_MSG, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
						End Try

					Else

						' Word and RTF files go through the document converter into a ticks-named
						' PDF beside the file, and only loading that PDF is wrapped in a Try.
						Dim strFilePDF As String = String.Format("{0}\{1}.pdf", New FileInfo(_strFileNameAllegato).DirectoryName, Now.Ticks)

						Dim oDocToPdf As New Syncfusion.DocToPDFConverter.DocToPDFConverter()

						Dim document As Syncfusion.Pdf.PdfDocument = oDocToPdf.ConvertToPDF(_strFileNameAllegato)
						document.Save(strFilePDF)

						document.Close()
						document.Dispose()
						oDocToPdf.Dispose()
						Try

							pdvViewPDF.Load(strFilePDF)
						Catch ex As Exception
							MessageBox.Show("Errore durante la lettura dell'allegato", _strTITOLO_MSG, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
						End Try

					End If
			End Select
		End If
	End Sub

	''' <summary>
	''' Dispatches on the clicked tool's key. The zoom buttons pass 0 because only SetFactor uses
	''' the factor.
	''' </summary>
	Private Sub TlbMgr_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles tlbMgr.ToolClick
		Select Case e.Tool.Key
			Case _strKey_Stampa
				Call _Toolbar_PrintDocument()
			Case _strKey_AumentaZoom
				Call _Toolbar_Zoom(ZoomType.More, 0)
			Case _strKey_DiminuisciZoom
				Call _Toolbar_Zoom(ZoomType.Less, 0)
			Case _strKEY_STYLE_0
				Call _XML_Load(StyleSheet_Type.Sheet_Type.Ministeriale)
			Case _strKEY_STYLE_1
				Call _XML_Load(StyleSheet_Type.Sheet_Type.Assosoftware)
			Case _strKEY_ExportExcel
				Call _Html_to_Excel()
			Case _strKey_Esci
				Call Me.Close()
			Case _strKey_SalvaAllegati
				Call _SaveAttachment()
		End Select
	End Sub

	''' <summary>
	''' Reached only when the user changes a value, because code that sets combo values disables
	''' toolbar events first. The Funzioni value is passed to _XML_Load as a style number.
	''' </summary>
	Private Sub TlbMgr_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles tlbMgr.ToolValueChanged
		Dim intZoom As Integer
		If e.Tool.Key = _strKey_LarghPag Then
			intZoom = CType(CType(tlbMgr.Tools(_strKey_LarghPag), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value, Integer)
			Call _Toolbar_Zoom(ZoomType.SetFactor, intZoom)
		ElseIf e.Tool.Key = _strKey_Funzioni Then
			Dim intStyle As Integer = CType(CType(tlbMgr.Tools(_strKey_Funzioni), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value, Integer)
			Call _XML_Load(intStyle)
		End If
	End Sub

#Region " Stile XSL "

	''' <summary>
	''' Adds both style buttons, with Ctrl+A and Ctrl+M shortcuts, to the Funzioni popup. Each tool
	''' is registered with the manager before it is placed in the popup.
	''' </summary>
	Private Sub _Toolbar_AddButton_StyleXsl()

		Dim but As Infragistics.Win.UltraWinToolbars.ButtonTool = Nothing
		Dim combo As Infragistics.Win.UltraWinToolbars.PopupMenuTool = CType(tlbMgr.Toolbars(_strKey_Toolbar).Tools(_strKey_Funzioni), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
		Dim SProps As Infragistics.Win.UltraWinToolbars.SharedProps

		but = New Infragistics.Win.UltraWinToolbars.ButtonTool(_strKEY_STYLE_0)
		With but.SharedProps
			.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
			.Caption = _strKEY_STYLE_0
			.Shortcut = Shortcut.CtrlA
		End With
		combo.ToolbarsManager.Tools.Add(but)
		combo.Tools.Add(but)

		but = New Infragistics.Win.UltraWinToolbars.ButtonTool(_strKEY_STYLE_1)
		With but.SharedProps
			.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
			.Caption = _strKEY_STYLE_1
			.Shortcut = Shortcut.CtrlM
		End With
		combo.ToolbarsManager.Tools.Add(but)
		combo.Tools.Add(but)

	End Sub

	''' <summary>
	''' Adds the Excel export button to the same Funzioni popup with a Ctrl+E shortcut. Its key
	''' routes clicks to _Html_to_Excel.
	''' </summary>
	Private Sub _Toolbar_AddButton_ExportXls()
		Dim but As Infragistics.Win.UltraWinToolbars.ButtonTool = Nothing
		Dim combo As Infragistics.Win.UltraWinToolbars.PopupMenuTool = CType(tlbMgr.Toolbars(_strKey_Toolbar).Tools(_strKey_Funzioni), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
		Dim SProps As Infragistics.Win.UltraWinToolbars.SharedProps

		but = New Infragistics.Win.UltraWinToolbars.ButtonTool(_strKEY_ExportExcel)
		With but.SharedProps
			.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
			.Caption = _strKEY_ExportExcel
			.Shortcut = Shortcut.CtrlE

		End With
		combo.ToolbarsManager.Tools.Add(but)
		combo.Tools.Add(but)

	End Sub

#End Region

	''' <summary>
	''' Gives the placeholder whatever width the visible tools leave free. For a width of 800 and
	''' visible tools summing to 500, it gets 800 - 11 - 500 - 7 = 282. Any result under 40 is
	''' raised to 40.
	''' </summary>
	Private Sub _Toolbar_CalculateWithPlaceHolder(ByVal intToolbarWidth As Integer, ByVal objTlb As Infragistics.Win.UltraWinToolbars.UltraToolbar)
		' Calculate with placeolder.
		Dim intSumWidth As Integer = intToolbarWidth - 11
		Dim intSumWidthOtherElements As Integer = 0
		For Each objTool As Infragistics.Win.UltraWinToolbars.ToolBase In objTlb.Tools
			If Not objTool.SharedProps.Visible OrElse objTool.Key = _strKey_PlaceHolder Then Continue For
			intSumWidthOtherElements += objTool.WidthResolved
		Next
		Dim intNewWidth As Integer = intSumWidth - intSumWidthOtherElements
		intNewWidth = intNewWidth - 7
		If intNewWidth < _intMinWidthPlaceHolder Then intNewWidth = _intMinWidthPlaceHolder
		objTlb.Tools(_strKey_PlaceHolder).SharedProps.Width = intNewWidth
	End Sub

#Region "Zoom"

	''' <summary>
	''' The zoom is clamped to 25–300, so More at 300 stays 300 and Less at 25 stays 25. It is
	''' applied to the viewer of the active tab, then written back with events off so
	''' ToolValueChanged does not re-enter. On an exception the combo keeps bridator old value.
	''' </summary>
	Private Sub _Toolbar_Zoom(ByVal Type As ZoomType, ByVal intFactor As Integer)
		Dim cbo As Infragistics.Win.UltraWinToolbars.ComboBoxTool = CType(tlbMgr.Tools(_strKey_LarghPag), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
		' Reads the current zoom from the combo, which BNWebBrowser_Load sets to 100. From 100,
		' More gives 125, and SetFactor 310 gives 300 after the clamp.
		Dim intZoom As Integer = cbo.Value
		Select Case Type
			Case ZoomType.More : intZoom += _intZoomStep
			Case ZoomType.Less : intZoom -= _intZoomStep
			Case ZoomType.SetFactor : intZoom = intFactor
		End Select
		If intZoom > _intMax Then intZoom = _intMax
		If intZoom < _intMin Then intZoom = _intMin

		Try

			' The XML tab zooms webXml. The attachments tab zooms the viewer matching _enTipoView,
			' and any other view type applies nothing but still updates the combo.
			Select Case tbc.SelectedTab.Name

				Case TabPageDocXml.Name

					ZoomWebBrowser.ApplyZoomFactor(Me.webXml, intZoom)

				Case Else

					Select Case Me._enTipoView

						Case MimeType.ViewerType.Word, MimeType.ViewerType.Excel, MimeType.ViewerType.PDF, MimeType.ViewerType.Rtf

							Me.pdvViewPDF.ZoomTo(intZoom)

						Case MimeType.ViewerType.Image, MimeType.ViewerType.Text, MimeType.ViewerType.Html, MimeType.ViewerType.Xml

							ZoomWebBrowser.ApplyZoomFactor(Me.webViewImg, intZoom)

					End Select

			End Select

			tlbMgr.EventManager.AllEventsEnabled = False
			cbo.Value = intZoom
			_intCustomZoom = intZoom
			tlbMgr.EventManager.AllEventsEnabled = True

		Catch ex As Exception

		End Try
	End Sub

#End Region

	''' <summary>
	''' With the DbUnico setting, the file is handed to an external launcher and the viewer prints
	''' only as a fallback. Without it, the user gets a print dialog.
	''' </summary>
	Private Sub _Toolbar_PrintDocument()

		If (Bridator.Framework.Base.Serv_DefBase.DbConfig.ReadDbSetting().DbUnico) Then
			' PER OTTIMIZZARE L'USO DEI SERVER USA LO STAMPA LOCALE
			Select Case tbc.SelectedTab.Name

				Case TabPageDocXml.Name

					' Me.Text holds the XML path set in _New. With the first style and
					' "C:\in\inv.xml", the HTML is written as "<tmp>\Ministerialeinv.xml.Html".
					Dim strFileHtml As String = String.Format("{0}\{1}{2}", _strPathTmp, _objStyle, New System.IO.FileInfo(Me.Text).Name & ".Html")

					Dim objStreamWriter As StreamWriter = New StreamWriter(strFileHtml, False)
					Select Case _objStyle
						Case StyleSheet_Type.Sheet_Type.Ministeriale
							If Not _strFileHtml_0 = "" Then objStreamWriter.Write(_strFileHtml_0)
						Case StyleSheet_Type.Sheet_Type.Assosoftware
							If Not _strFileHtml_1 = "" Then objStreamWriter.Write(_strFileHtml_1)
					End Select

					objStreamWriter.Flush()
					objStreamWriter.Close()

					If File.Exists(strFileHtml) Then

						' An empty HTML file, from a failed transform, is not handed to the
						' launcher, and webXml prints its page directly.
						If Not (New FileInfo(strFileHtml).Length = 0) Then

							Dim objSaasProcess As New Process()

							objSaasProcess.StartInfo.FileName = "SaasFileLauncher.Exe"
							objSaasProcess.StartInfo.Arguments = """" & strFileHtml & """ " & "OnLocal"
							objSaasProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

							objSaasProcess.StartInfo.WorkingDirectory = IO.Path.GetDirectoryName(strFileHtml)
							objSaasProcess.Start()

						Else

							Me.webXml.Print()

						End If

					Else

						Me.webXml.Print()

					End If

				Case Else

					Select Case Me._enTipoView

						Case MimeType.ViewerType.Word, MimeType.ViewerType.Excel, MimeType.ViewerType.PDF, MimeType.ViewerType.Rtf, MimeType.ViewerType.Image, MimeType.ViewerType.Text, MimeType.ViewerType.Html, MimeType.ViewerType.Xml

							' Attachments that exist and are non-empty go to the launcher.
							' Otherwise the active viewer prints, and any other view type prints
							' nothing.
							Dim strPathFileAllXXXX As String = Me._strFileNameAllegato

							If File.Exists(strPathFileAllXXXX) Then

								If Not (New FileInfo(strPathFileAllXXXX).Length = 0) Then

									Dim objSaasProcess As New Process()

									objSaasProcess.StartInfo.FileName = "SaasFileLauncher.Exe"
									objSaasProcess.StartInfo.Arguments = """" & strPathFileAllXXXX & """ " & "OnLocal"
									objSaasProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

									objSaasProcess.StartInfo.WorkingDirectory = IO.Path.GetDirectoryName(strPathFileAllXXXX)
									objSaasProcess.Start()

								Else

									Select Case Me._enTipoView

										Case MimeType.ViewerType.Word, MimeType.ViewerType.Excel, MimeType.ViewerType.PDF, MimeType.ViewerType.Rtf
											Me.pdvViewPDF.PrintDocument.Print()

										Case MimeType.ViewerType.Image, MimeType.ViewerType.Text, MimeType.ViewerType.Html, MimeType.ViewerType.Xml
											Me.webViewImg.Print()

									End Select

								End If

							Else

								Select Case Me._enTipoView

									Case MimeType.ViewerType.Word, MimeType.ViewerType.Excel, MimeType.ViewerType.PDF, MimeType.ViewerType.Rtf
										Me.pdvViewPDF.PrintDocument.Print()

									Case MimeType.ViewerType.Image, MimeType.ViewerType.Text, MimeType.ViewerType.Html, MimeType.ViewerType.Xml
										Me.webViewImg.Print()

								End Select

							End If

						Case Else

					End Select

			End Select

		Else

			Select Case tbc.SelectedTab.Name

				Case TabPageDocXml.Name

					Me.webXml.ShowPrintDialog()

				Case Else

					Select Case Me._enTipoView

						Case MimeType.ViewerType.Word, MimeType.ViewerType.Excel, MimeType.ViewerType.PDF, MimeType.ViewerType.Rtf
							' PDF-type views print through a dialog bound to the PDF viewer's
							' document, and only an OK result prints.
							Dim ppDialog As PrintDialog = New PrintDialog()

							ppDialog.Document = Me.pdvViewPDF.PrintDocument

							If (ppDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
								ppDialog.Document.Print()
							End If

						Case MimeType.ViewerType.Image, MimeType.ViewerType.Text, MimeType.ViewerType.Html, MimeType.ViewerType.Xml
							Me.webViewImg.ShowPrintDialog()

					End Select

			End Select

		End If

	End Sub

	''' <summary>
	''' Collects every tagged path, including archive files and their extracted entries. It returns
	''' silently when there are none, otherwise it asks for a folder and copies each file there
	''' under its own name. Copying never overwrites, so a name already in the folder, such as the
	''' same file name in two bodies, fails with a message, and the loop carries on with the rest.
	''' </summary>
	Private Sub _SaveAttachment()
		Dim objColAttachments As New List(Of String)
		_GetAttachments(objColAttachments, trwAttachments.Nodes)

		If objColAttachments.Count = 0 Then

			Return

		End If

		Dim objFolderBrowserDialog As New Pres_FileDialog.BridatorFolderBrowserDialog()

		objFolderBrowserDialog.Description = "Selezionare il percorso dove salvare gli allegati."
		objFolderBrowserDialog.ShowNewFolderButton = True

		If (objFolderBrowserDialog.ShowDialog() = DialogResult.Cancel) Then Return

		Dim strFolderSelected As String = objFolderBrowserDialog.SelectedPath

		For Each strInternalFileName As String In objColAttachments

			Dim strFileNameDestination As String = System.IO.Path.Combine(strFolderSelected, System.IO.Path.GetFileName(strInternalFileName))

			Try
				System.IO.File.Copy(strInternalFileName, strFileNameDestination)
			Catch ex As Exception
				MessageBox.Show("Impossibile salvare il file: " & strFileNameDestination & System.Environment.NewLine & "Errore: " & ex.Message, _strTITOLO_MSG, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
			End Try

		Next

	End Sub

	''' <summary>
	''' This walks depth-first, adding each parent before bridator children.
	''' </summary>
	Private Sub _GetAttachments(ByVal colAttachments As List(Of String), ByVal colNodes As TreeNodeCollection)
		' Tags hold full paths, so ToString returns the path stored when the node was created.
		If colNodes Is Nothing OrElse colNodes.Count = 0 Then Return

		For Each objNode As TreeNode In colNodes
			If (objNode.Tag IsNot Nothing) Then
				colAttachments.Add(objNode.Tag.ToString)
			End If

			_GetAttachments(colAttachments, objNode.Nodes)

		Next
	End Sub

	''' <summary>
	''' When both location and size are empty, the form takes the primary screen's working area less
	''' 20 pixels each way and is centered, so 1920x1040 gives 1900x1020. Otherwise the given size
	''' and location are applied as they are.
	''' </summary>
	Friend Sub CustumStartPosition(ByVal objLocation As System.Drawing.Point, ByVal objSize As System.Drawing.Size)

		If (((objLocation = New Point()) OrElse (objLocation.IsEmpty)) _
				AndAlso
				((objSize = New Size()) OrElse (objSize.IsEmpty))) Then

			' Calcola la dimensione del form rispetto al monitor ....
			Dim objBounds As Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea

			Me.Height = objBounds.Height - 20
			Me.Width = objBounds.Width - 20

			Me.CenterToScreen()
		Else
			Me.Size = objSize
			Me.Location = objLocation

		End If

		Me.Refresh()

	End Sub

	''' <summary>
	''' Expects the keys WINDOWSTATE, LEFT, TOP, WIDTH, HEIGHT and ZOOM. A missing key or a
	''' non-numeric value jumps to the Catch, which moves the form to (10, 10) and keeps whatever
	''' was applied before the failure.
	''' </summary>
	Friend Sub setBNWebBrowserStatus(ByVal aobjWebBrowserStatus As Dictionary(Of String, String))
		Try

			' RICOSTRUZIONE IDENTICA A QUELLA INIZIALE ....

			Select Case aobjWebBrowserStatus("WINDOWSTATE")
				Case "0"
					Me.WindowState = FormWindowState.Normal
				Case "1"
					Me.WindowState = FormWindowState.Minimized
				Case "2"
					Me.WindowState = FormWindowState.Maximized

			End Select

			Me.Location = New Point(CInt(aobjWebBrowserStatus("LEFT")), CInt(aobjWebBrowserStatus("TOP")))
			Me.Size = New Size(CInt(aobjWebBrowserStatus("WIDTH")), CInt(aobjWebBrowserStatus("HEIGHT")))

			Dim intCustomZoom As Integer = CInt(aobjWebBrowserStatus("ZOOM"))

			' Only a positive multiple of 25 is kept, so 150 is accepted and 130 is ignored. It is
			' not capped here, and _Toolbar_Zoom clamps it to 300 when applied.
			If (intCustomZoom > 0 AndAlso intCustomZoom Mod _intZoomStep = 0) Then
				Me._intCustomZoom = intCustomZoom
			End If

		Catch ex As Exception
			Me.Location = New Point(10, 10)
		End Try

		Me.Refresh()

	End Sub

	''' <summary>
	''' Writes the same keys that setBNWebBrowserStatus reads, with the numbers converted to text.
	''' An exception returns whatever keys were added before it.
	''' </summary>
	Public Function GetBNWebBrowserStatus() As Dictionary(Of String, String)
		Dim aobjWebBrowserStatus As New Dictionary(Of String, String)

		Try

			' SALVARE TUTTI GLI STATI DEL FORM ....

			Select Case Me.WindowState

				Case FormWindowState.Normal

					aobjWebBrowserStatus.Add("WINDOWSTATE", "0")

				Case FormWindowState.Minimized

					aobjWebBrowserStatus.Add("WINDOWSTATE", "1")

				Case FormWindowState.Maximized

					aobjWebBrowserStatus.Add("WINDOWSTATE", "2")

			End Select

			aobjWebBrowserStatus.Add("LEFT", Me.Location.X)
			aobjWebBrowserStatus.Add("TOP", Me.Location.Y)
			aobjWebBrowserStatus.Add("WIDTH", Me.Size.Width)
			aobjWebBrowserStatus.Add("HEIGHT", Me.Size.Height)

			Dim cbo As Infragistics.Win.UltraWinToolbars.ComboBoxTool = CType(tlbMgr.Tools(_strKey_LarghPag), Infragistics.Win.UltraWinToolbars.ComboBoxTool)

			' The zoom is read from the combo, not from _intCustomZoom, so it records the value
			' currently shown.
			aobjWebBrowserStatus.Add("ZOOM", cbo.Value.ToString())


		Catch ex As Exception

		End Try

		Return aobjWebBrowserStatus
	End Function

	''' <summary>
	''' Gli allegati contenuti nel browser
	''' </summary>
	Public Function RetAllegati() As ArrayList
		' Returns tagged paths that still exist on disk, leaving out .zip and .rar files by
		' extension in any case. Files extracted from archives are included.
		Dim objArrayList As New ArrayList
		Dim objColAttachments As New List(Of String)

		_GetAttachments(objColAttachments, trwAttachments.Nodes)

		If (objColAttachments.Count > 0) Then

			For Each strInternalFileName As String In objColAttachments
				' caricare gli allegati possono essere zip o rar
				Dim fiFileAttachment As New FileInfo(strInternalFileName)

				If (fiFileAttachment.Exists AndAlso _
						Not (fiFileAttachment.Extension.ToUpper = ".ZIP" OrElse fiFileAttachment.Extension.ToUpper = ".RAR")) Then
					objArrayList.Add(strInternalFileName)
				End If

			Next
		End If

		Return objArrayList
	End Function

	''' <summary>
	''' Centers the form in the screen's bounds. For bounds 1920–3840 by 0–1080 and an 800x600 form,
	''' Left is 2880 - 400 = 2480 and Top is 540 - 300 = 240. A Nothing screen changes nothing.
	''' </summary>
	Private Sub _MoveFormOnSecondaryScreen(ByVal objform As System.Windows.Forms.Form, ByVal objScreen As System.Windows.Forms.Screen)

		Try

			If (objScreen Is Nothing) Then Exit Sub

			Dim objBounds As System.Drawing.Rectangle = objScreen.Bounds

			objform.Left = CInt(((objBounds.Left + objBounds.Right) / 2) - (objform.Width / 2))
			objform.Top = CInt(((objBounds.Top + objBounds.Bottom) / 2) - (objform.Height / 2))

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' The custom zoom is reapplied first on every load. Then, unless already forced, the page is
	''' replaced by the HTML string of the current style when the document has no BODY element or
	''' the force file exists. An empty HTML string leaves the page as it is, and any exception is
	''' ignored.
	''' </summary>
	Private Sub webXml_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webXml.DocumentCompleted

		If Not (Me._intCustomZoom = 0) Then
			Me._Toolbar_Zoom(ZoomType.SetFactor, Me._intCustomZoom)
		End If

		Try

			If Not (_bolHtmlForced) Then

				Dim strPathFile_Force As String = String.Empty

				' SE è APPLICAZIONE DI EXPLORER
				If Not (Me.AppPath = String.Empty) Then

					strPathFile_Force = IO.Path.Combine(Me.AppPath, "forcehtml")

				Else
					' The force-file path is built from the configured program drive first. Only
					' when no file exists there is it rebuilt from the root of the application's
					' base directory.
					strPathFile_Force = String.Format(_str_PATH_file_force, Bridator.Framework.Base.Serv_DefBase.DbConfig.ReadDbSetting().DrivePrg)

					If Not IO.File.Exists(strPathFile_Force) Then
						strPathFile_Force = String.Format(_str_PATH_file_force, IO.Directory.GetDirectoryRoot(AppDomain.CurrentDomain.BaseDirectory))
					End If

				End If

				Dim objWebBrowser As System.Windows.Forms.WebBrowser = CType(sender, System.Windows.Forms.WebBrowser)

				If Not (objWebBrowser.Document Is Nothing) Then

					Dim aobjTAG_BODY As HtmlElementCollection = objWebBrowser.Document.GetElementsByTagName("BODY")

					If ((aobjTAG_BODY Is Nothing OrElse aobjTAG_BODY.Count = 0) OrElse IO.File.Exists(strPathFile_Force)) Then
						' Non è un file .HTML
						' Trattiamolo come tale ...
						Me._bolHtmlForced = True

						Select Case Me._objStyle
							Case StyleSheet_Type.Sheet_Type.Ministeriale
								If Not _strFileHtml_0 = "" Then objWebBrowser.DocumentText = _strFileHtml_0
							Case StyleSheet_Type.Sheet_Type.Assosoftware
								If Not _strFileHtml_1 = "" Then objWebBrowser.DocumentText = _strFileHtml_1
						End Select

					End If

				End If

			End If

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' HTML produced by _TransformXMLToHTML, with index 0 for the first style and 1 for the second,
	''' and empty when the transform failed. _objStyle is the style last loaded, and export, print
	''' and DocumentCompleted all read it.
	''' </summary>
	Private _strFileHtml_0 As String = ""
	Private _strFileHtml_1 As String = ""
	Private _objStyle As StyleSheet_Type.Sheet_Type

	''' <summary>
	''' Loads the XSLT and the XML through readers that start from the system default encoding but
	''' let a byte-order mark decide, then transforms into a string. Style number 0 stores the
	''' result in the first HTML field, and any other number in the second. Any failure stores an
	''' empty string instead.
	''' </summary>
	Private Sub _TransformXMLToHTML(ByVal intNumStyle As Integer, ByVal inputXmlPath As String, ByVal inputXsltPath As String)

		Dim xsltCodifica As StreamReader = Nothing
		Dim xmlCodifica As StreamReader = Nothing
		Try
			Dim myXslTrans As XslCompiledTransform = New XslCompiledTransform()

			xsltCodifica = New System.IO.StreamReader(inputXsltPath, System.Text.Encoding.Default, True)

			Using xsltReader As XmlReader = XmlReader.Create(xsltCodifica)
				myXslTrans.Load(xsltReader)
			End Using

			Dim results As New StringWriter

			xmlCodifica = New StreamReader(inputXmlPath, System.Text.Encoding.Default, True)

			Using objXmlReader As XmlReader = XmlReader.Create(xmlCodifica)
				myXslTrans.Transform(objXmlReader, Nothing, results)
			End Using

			xsltCodifica.Close()
			xmlCodifica.Close()

			If intNumStyle = 0 Then
				_strFileHtml_0 = results.ToString
			Else
				_strFileHtml_1 = results.ToString
			End If

		Catch ex As Exception
			If intNumStyle = 0 Then
				_strFileHtml_0 = ""
			Else
				_strFileHtml_1 = ""
			End If
		Finally
			If xsltCodifica IsNot Nothing Then xsltCodifica.Close()
			If xmlCodifica IsNot Nothing Then xmlCodifica.Close()
		End Try

	End Sub

End Class
