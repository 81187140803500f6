<?xml version="1.0" encoding="utf-8"?>
<!-- Foglio di stile "AssoSoftware": mostra in HTML una fattura elettronica ordinaria (FatturaPA 1.2)
     impaginata come un documento cartaceo: fornitore e cliente affiancati, poi righe, riepilogo
     IVA, totali e scadenze, un documento per ogni FatturaElettronicaBody. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" indent="yes"/>

  <xsl:template match="/">
    <html>
      <head>
        <meta http-equiv="Content-Type" content="text/html; charset=utf-8"/>
        <title>Fattura elettronica</title>
        <style type="text/css">
          body { font-family: Verdana, sans-serif; font-size: 11px; margin: 12px; }
          table { border-collapse: collapse; width: 100%; margin-bottom: 10px; }
          th { background: #eeeeee; font-weight: bold; } th, td { border: 1px solid #000; padding: 2px 4px; vertical-align: top; }
          td.num { text-align: right; } .documento { page-break-after: always; } .titolo { font-size: 14px; font-weight: bold; }
        </style>
      </head>
      <body>
        <xsl:for-each select="*/FatturaElettronicaBody">
          <div class="documento"><xsl:call-template name="documento"/></div>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>

  <xsl:template name="soggetto">
    <xsl:param name="s"/>
    <xsl:for-each select="$s">
      <div class="titolo"><xsl:value-of select="DatiAnagrafici/Anagrafica/Denominazione"/><xsl:value-of select="DatiAnagrafici/Anagrafica/Nome"/><xsl:text> </xsl:text><xsl:value-of select="DatiAnagrafici/Anagrafica/Cognome"/></div>
      <div><xsl:value-of select="Sede/Indirizzo"/><xsl:text> </xsl:text><xsl:value-of select="Sede/NumeroCivico"/></div>
      <div><xsl:value-of select="Sede/CAP"/><xsl:text> </xsl:text><xsl:value-of select="Sede/Comune"/><xsl:text> </xsl:text><xsl:value-of select="Sede/Provincia"/><xsl:text> </xsl:text><xsl:value-of select="Sede/Nazione"/></div>
      <xsl:if test="DatiAnagrafici/IdFiscaleIVA"><div>P.IVA <xsl:value-of select="DatiAnagrafici/IdFiscaleIVA/IdPaese"/><xsl:value-of select="DatiAnagrafici/IdFiscaleIVA/IdCodice"/></div></xsl:if>
      <xsl:if test="DatiAnagrafici/CodiceFiscale"><div>C.F. <xsl:value-of select="DatiAnagrafici/CodiceFiscale"/></div></xsl:if>
    </xsl:for-each>
  </xsl:template>

  <xsl:template name="documento">
    <xsl:variable name="h" select="../FatturaElettronicaHeader"/>
    <xsl:variable name="d" select="DatiGenerali/DatiGeneraliDocumento"/>
    <table>
      <tr><th>Fornitore</th><th>Cliente</th></tr>
      <tr>
        <td><xsl:call-template name="soggetto"><xsl:with-param name="s" select="$h/CedentePrestatore"/></xsl:call-template></td>
        <td><xsl:call-template name="soggetto"><xsl:with-param name="s" select="$h/CessionarioCommittente"/></xsl:call-template>
          <div>Codice destinatario <xsl:value-of select="$h/DatiTrasmissione/CodiceDestinatario"/><xsl:text> </xsl:text><xsl:value-of select="$h/DatiTrasmissione/PECDestinatario"/></div></td>
      </tr>
    </table>
    <table>
      <tr><th>Tipo documento</th><th>Numero</th><th>Data</th><th>Valuta</th><th>Causale</th></tr>
      <tr><td><xsl:value-of select="$d/TipoDocumento"/></td><td><xsl:value-of select="$d/Numero"/></td><td><xsl:value-of select="$d/Data"/></td>
        <td><xsl:value-of select="$d/Divisa"/></td><td><xsl:for-each select="$d/Causale"><xsl:value-of select="."/><xsl:text> </xsl:text></xsl:for-each></td></tr>
    </table>
    <table>
      <tr><th>Codice</th><th>Descrizione</th><th>Quantità</th><th>Prezzo</th><th>Sconti</th><th>Importo</th><th>IVA</th></tr>
      <xsl:for-each select="DatiBeniServizi/DettaglioLinee">
        <tr><td><xsl:value-of select="CodiceArticolo/CodiceValore"/></td><td><xsl:value-of select="Descrizione"/></td>
          <td class="num"><xsl:value-of select="Quantita"/><xsl:text> </xsl:text><xsl:value-of select="UnitaMisura"/></td><td class="num"><xsl:value-of select="PrezzoUnitario"/></td>
          <td><xsl:for-each select="ScontoMaggiorazione"><xsl:value-of select="Tipo"/><xsl:text> </xsl:text><xsl:value-of select="Percentuale"/><xsl:value-of select="Importo"/><xsl:text> </xsl:text></xsl:for-each></td>
          <td class="num"><xsl:value-of select="PrezzoTotale"/></td><td class="num"><xsl:value-of select="AliquotaIVA"/><xsl:text> </xsl:text><xsl:value-of select="Natura"/></td></tr>
      </xsl:for-each>
    </table>
    <table>
      <tr><th>Aliquota / Natura</th><th>Imponibile</th><th>Imposta</th><th>Esigibilità</th></tr>
      <xsl:for-each select="DatiBeniServizi/DatiRiepilogo">
        <tr><td><xsl:value-of select="AliquotaIVA"/><xsl:text> </xsl:text><xsl:value-of select="Natura"/></td><td class="num"><xsl:value-of select="ImponibileImporto"/></td>
          <td class="num"><xsl:value-of select="Imposta"/></td><td><xsl:value-of select="EsigibilitaIVA"/></td></tr>
      </xsl:for-each>
      <tr><th>Totale documento</th><td class="num"><xsl:value-of select="sum(DatiBeniServizi/DatiRiepilogo/ImponibileImporto)"/></td>
        <td class="num"><xsl:value-of select="sum(DatiBeniServizi/DatiRiepilogo/Imposta)"/></td><td class="num"><xsl:value-of select="$d/ImportoTotaleDocumento"/></td></tr>
    </table>
    <xsl:if test="DatiPagamento">
      <table>
        <tr><th>Modalità di pagamento</th><th>Scadenza</th><th>Importo</th><th>Istituto / IBAN</th></tr>
        <xsl:for-each select="DatiPagamento/DettaglioPagamento">
          <tr><td><xsl:value-of select="ModalitaPagamento"/></td><td><xsl:value-of select="DataScadenzaPagamento"/></td><td class="num"><xsl:value-of select="ImportoPagamento"/></td>
            <td><xsl:value-of select="IstitutoFinanziario"/><xsl:text> </xsl:text><xsl:value-of select="IBAN"/></td></tr>
        </xsl:for-each>
      </table>
    </xsl:if>
    <xsl:if test="Allegati">
      <div>Allegati: <xsl:for-each select="Allegati"><xsl:value-of select="NomeAttachment"/><xsl:text> </xsl:text></xsl:for-each></div>
    </xsl:if>
  </xsl:template>
</xsl:stylesheet>
