' Converts the page loaded in a Windows Forms WebBrowser into CSV text and saves it to a file in
' the page's own encoding. ExtractCsvFromHtml passes the BODY's children to CheckElements, which
' descends through DIVs and sends labels, headings, lists and tables to the text and table
' helpers. Every helper appends to one string passed by reference, so the output follows document
' order. Each piece of text goes through MakeCell, which tidies whitespace, quotes it through
' StringToCSVCell and adds a trailing comma, while callers decide where lines end.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Friend Class HtmlToCsv

#Region "Methods"
#Region "ExtractCsvFromHtml"
    ''' <summary>
    ''' il metodo converte il contenuto html del WebBrowser in formato CSV
    ''' </summary>
    Friend Shared Sub ExtractCsvFromHtml(ByVal WebBro As Object, ByVal PathFileCsv As String)
        Try
            ' If the old file cannot be deleted, the exception is passed to the caller and
            ' nothing is written.
            If System.IO.File.Exists(PathFileCsv) Then System.IO.File.Delete(PathFileCsv)
        Catch ex As Exception
            Throw
        End Try

        Dim CsvContent As String = String.Empty
        ' The Object argument is converted here, so anything that is not a WebBrowser fails with
        ' an InvalidCastException.
        Dim web As System.Windows.Forms.WebBrowser = WebBro

        ' With no document or no BODY, the old file is already gone and no new file is written.
        If web.Document IsNot Nothing Then
            Dim EleCollection As HtmlElementCollection = web.Document.GetElementsByTagName("BODY")

            If EleCollection IsNot Nothing AndAlso EleCollection.Count > 0 Then
                Dim body As HtmlElement = EleCollection(0)
                CheckElements(CsvContent, body.Children)
                ' The file is written even when no element matched, which gives an empty file;
                ' GetEncoding looks up the document's charset name.
                IO.File.WriteAllText(PathFileCsv, CsvContent, System.Text.Encoding.GetEncoding(web.Document.Encoding))
            End If
        End If
    End Sub
#End Region


#Region "CheckElements"
    ''' <summary>
    ''' il metodo analizza tutti gli elementi contenuti nell'intero html : HtmlElementCollection
    ''' </summary>
    Private Shared Sub CheckElements(ByRef CsvContent As String, ByVal elements As HtmlElementCollection)
        If elements Is Nothing Then Return
        ' Tag names are compared exactly in upper case, and elements with other tags, such as P or
        ' SPAN, are skipped together with their content.
        For Each item As HtmlElement In elements
            ' A DIV with children is walked recursively; a DIV without children gives bridator own
            ' text.
            If item.TagName = "DIV" Then
                Dim children As HtmlElementCollection = item.Children
                If children IsNot Nothing AndAlso children.Count > 0 Then
                    CheckElements(CsvContent, children)
                Else
                    GetTextFromElement(CsvContent, item)
                End If

            ElseIf item.TagName = "LABEL" OrElse item.TagName = "H1" OrElse item.TagName = "H2" OrElse item.TagName = "H3" OrElse item.TagName = "H4" OrElse item.TagName = "H5" OrElse item.TagName = "H6" Then
                GetTextFromElement(CsvContent, item)

            ElseIf item.TagName = "TABLE" Then
                TableElement(CsvContent, item)

            ElseIf item.TagName = "UL" Then
                GetTextFromElement(CsvContent, item)
                ' The LI items already end their own lines, so this extra new line leaves a blank
                ' line after the list.
                CsvContent &= vbNewLine
            End If
        Next
    End Sub

    ''' <summary>
    ''' gestione elemento TABLE: prima il THEAD, poi il TBODY
    ''' </summary>
    Private Shared Sub TableElement(ByRef CsvContent As String, ByVal item As HtmlElement)
        ' GetElementsByTagName searches all descendants, and only the first THEAD and the first
        ' TBODY found are used, so rows in further sections are not written.
        Dim tblhead As HtmlElementCollection = item.GetElementsByTagName("THEAD")
        If tblhead IsNot Nothing AndAlso tblhead.Count > 0 Then
            Dim thead As HtmlElement = tblhead(0)
            GetContentTable(CsvContent, thead)
        End If

        Dim tblbody As HtmlElementCollection = item.GetElementsByTagName("TBODY")
        If tblbody IsNot Nothing AndAlso tblbody.Count > 0 Then
            Dim tbody As HtmlElement = tblbody(0)
            GetContentTable(CsvContent, tbody)
        End If
    End Sub

    ''' <summary>
    ''' recupera gli elemnti TR che compongono la tabella
    ''' </summary>
    Private Shared Sub GetContentTable(ByRef CsvContent As String, ByVal tblhead As HtmlElement)
        Dim tblheadchildren As HtmlElementCollection = tblhead.Children
        If tblheadchildren IsNot Nothing Then
            For Each item As HtmlElement In tblheadchildren
                ' Only direct TR children count, and each row becomes one CSV line; cells "a" and
                ' "b" give "a,b," followed by a new line, so every row ends with a comma.
                If item.TagName = "TR" Then
                    GetTextFromElement(CsvContent, item)
                    CsvContent &= vbNewLine
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' recupera il testo contenuto negli elementi HTML
    ''' e aggiunge le celle nel file CSV
    ''' </summary>
    Private Shared Sub GetTextFromElement(ByRef CsvContent As String, ByVal el As HtmlElement)
        If el Is Nothing Then Return

        Dim CntCell As Integer = 0
        Dim tdchildren As HtmlElementCollection = el.Children

        If tdchildren IsNot Nothing AndAlso tdchildren.Count > 0 Then
            For Each item As HtmlElement In tdchildren
                If item.TagName = "TH" OrElse item.TagName = "TD" OrElse item.TagName = "DIV" OrElse item.TagName = "LI" OrElse item.TagName = "H1" OrElse item.TagName = "H2" OrElse item.TagName = "H3" OrElse item.TagName = "H4" OrElse item.TagName = "H5" OrElse item.TagName = "H6" Then
                    ' TH and TD cells stay on the current line, while DIV, LI and heading children
                    ' below are each closed with a new line.
                    CntCell += 1 'contiene il numero delle colonne della tabella

                    MakeCell(CsvContent, item.InnerText)

                    If item.TagName = "DIV" OrElse item.TagName = "LI" OrElse item.TagName = "H1" OrElse item.TagName = "H2" OrElse item.TagName = "H3" OrElse item.TagName = "H4" OrElse item.TagName = "H5" OrElse item.TagName = "H6" Then
                        CsvContent &= vbNewLine
                    End If


                ElseIf item.TagName = "UL" Then
                    CntCell += 1
                    ' A nested list is counted so the fallback below does not write its whole text
                    ' a second time.
                    GetTextFromElement(CsvContent, item)
                End If
            Next

            ' When no child matched, the whole InnerText becomes a single cell on bridator own
            ' line.
            If CntCell = 0 Then
                MakeCell(CsvContent, el.InnerText)
                CsvContent &= vbNewLine
            End If
        Else
            ' An element without children becomes one cell, and only DIV and headings end the line
            ' here, so a LABEL's cell is continued by whatever text follows.
            MakeCell(CsvContent, el.InnerText)
            If el.TagName = "DIV" OrElse el.TagName = "H1" OrElse el.TagName = "H2" OrElse el.TagName = "H3" OrElse el.TagName = "H4" OrElse el.TagName = "H5" OrElse el.TagName = "H6" Then
                CsvContent &= vbNewLine
            End If
        End If
    End Sub

#End Region


    ''' <summary>
    ''' crea le singole celle csv, con il testo degli elementi
    ''' </summary>
    Private Shared Sub MakeCell(ByRef CsvContent As String, ByVal testo As String)
        ' Nothing becomes an empty cell, which is just a comma, and the cleanup steps are skipped.
        If testo Is Nothing Then testo = "" : GoTo AppendCHar

        ' Splitting on a line break followed by a space and joining again drops one leading space
        ' per line, so "a" CRLF " b" becomes "a" CRLF "b"; empty pieces are removed.
        Dim Lines = testo.Split(New String() {vbCrLf & " "}, StringSplitOptions.RemoveEmptyEntries)
        testo = String.Join(vbCrLf, Lines)

        ' In multiline mode this deletes lines made only of whitespace, together with the line
        ' breaks after them.
        testo = Regex.Replace(testo, "^\s+$[\r\n]*", "", RegexOptions.Multiline)

        testo = StringToCSVCell(testo)

AppendCHar:
        CsvContent &= testo & ","
    End Sub


#Region "StringToCSVCell"
    Private Shared Function StringToCSVCell(ByVal str As String) As String

        ' Text with a comma, a quote or a line break is wrapped in quotes and its quotes are
        ' doubled, so say "x" becomes "say ""x""".
        Dim mustQuote As Boolean = (str.Contains(",") OrElse str.Contains("""") OrElse str.Contains(vbCr) OrElse str.Contains(vbLf))
        If mustQuote Then
            Dim sb As New StringBuilder()
            sb.Append("""")
            For Each nextChar As Char In str
                sb.Append(nextChar)
                If nextChar = """"c Then sb.Append("""")
            Next
            sb.Append("""")

            Return sb.ToString()
        End If

        Return str
    End Function
#End Region
#End Region


End Class
