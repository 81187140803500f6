<?xml version="1.0" encoding="utf-8"?>
<!-- Foglio di stile ministeriale: mostra in HTML una fattura elettronica ordinaria (FatturaPA 1.2)
     o semplificata (FSM10), sezione per sezione. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" indent="yes"/>

  <xsl:template match="/">
    <html>
      <head>
        <meta http-equiv="Content-Type" content="text/html; charset=utf-8"/>
        <title>Fattura elettronica</title>
        <style type="text/css">
          body { font-family: Arial, sans-serif; font-size: 12px; margin: 16px; }
          h1 { font-size: 18px; } h2 { font-size: 14px; border-bottom: 1px solid #336; margin-top: 18px; }
          table { border-collapse: collapse; width: 100%; margin-top: 4px; }
          th, td { border: 1px solid #999; padding: 3px 5px; text-align: left; vertical-align: top; }
          th { background: #dde3ee; } td.num { text-align: right; }
          .etichetta { color: #555; }
        </style>
      </head>
      <body>
        <xsl:apply-templates select="*"/>
      </body>
    </html>
  </xsl:template>

  <xsl:template match="/*">
    <h1>
      <xsl:choose>
        <xsl:when test="local-name() = 'FatturaElettronicaSemplificata'">Fattura elettronica semplificata</xsl:when>
        <xsl:otherwise>Fattura elettronica</xsl:otherwise>
      </xsl:choose>
      - versione <xsl:value-of select="@versione"/>
    </h1>
    <xsl:apply-templates select="FatturaElettronicaHeader"/>
    <xsl:apply-templates select="FatturaElettronicaBody"/>
  </xsl:template>

  <xsl:template match="FatturaElettronicaHeader">
    <h2>Dati relativi alla trasmissione</h2>
    <xsl:for-each select="DatiTrasmissione">
      <div><span class="etichetta">Identificativo del trasmittente: </span><xsl:value-of select="IdTrasmittente/IdPaese"/><xsl:value-of select="IdTrasmittente/IdCodice"/></div>
      <div><span class="etichetta">Progressivo di invio: </span><xsl:value-of select="ProgressivoInvio"/></div>
      <div><span class="etichetta">Formato Trasmissione: </span><xsl:value-of select="FormatoTrasmissione"/></div>
      <div><span class="etichetta">Codice Amministrazione / Destinatario: </span><xsl:value-of select="CodiceDestinatario"/></div>
      <xsl:if test="PECDestinatario"><div><span class="etichetta">PEC destinatario: </span><xsl:value-of select="PECDestinatario"/></div></xsl:if>
    </xsl:for-each>
    <h2>Dati del cedente / prestatore</h2>
    <xsl:apply-templates select="CedentePrestatore" mode="soggetto"/>
    <xsl:if test="RappresentanteFiscale">
      <h2>Dati del rappresentante fiscale</h2>
      <xsl:apply-templates select="RappresentanteFiscale" mode="soggetto"/>
    </xsl:if>
    <h2>Dati del cessionario / committente</h2>
    <xsl:apply-templates select="CessionarioCommittente" mode="soggetto"/>
    <xsl:if test="TerzoIntermediarioOSoggettoEmittente">
      <h2>Dati del terzo intermediario o soggetto emittente</h2>
      <xsl:apply-templates select="TerzoIntermediarioOSoggettoEmittente" mode="soggetto"/>
    </xsl:if>
    <xsl:if test="SoggettoEmittente"><div><span class="etichetta">Soggetto emittente: </span><xsl:value-of select="SoggettoEmittente"/></div></xsl:if>
  </xsl:template>

  <!-- cedente, cessionario, rappresentante: i dati stanno in DatiAnagrafici (ordinaria) o direttamente nel blocco (semplificata) -->
  <xsl:template match="*" mode="soggetto">
    <xsl:variable name="ana" select="DatiAnagrafici/Anagrafica | . | AltriDatiIdentificativi"/>
    <div><span class="etichetta">Denominazione: </span>
      <xsl:value-of select="$ana/Denominazione"/>
      <xsl:if test="$ana/Nome"><xsl:value-of select="$ana/Nome"/><xsl:text> </xsl:text><xsl:value-of select="$ana/Cognome"/></xsl:if>
    </div>
    <xsl:variable name="iva" select="(DatiAnagrafici/IdFiscaleIVA | IdFiscaleIVA | IdentificativiFiscali/IdFiscaleIVA)[1]"/>
    <xsl:if test="$iva"><div><span class="etichetta">Identificativo fiscale ai fini IVA: </span><xsl:value-of select="$iva/IdPaese"/><xsl:value-of select="$iva/IdCodice"/></div></xsl:if>
    <xsl:variable name="cf" select="(DatiAnagrafici/CodiceFiscale | CodiceFiscale | IdentificativiFiscali/CodiceFiscale)[1]"/>
    <xsl:if test="$cf"><div><span class="etichetta">Codice fiscale: </span><xsl:value-of select="$cf"/></div></xsl:if>
    <xsl:if test="DatiAnagrafici/RegimeFiscale | RegimeFiscale"><div><span class="etichetta">Regime fiscale: </span><xsl:value-of select="DatiAnagrafici/RegimeFiscale | RegimeFiscale"/></div></xsl:if>
    <xsl:for-each select="(Sede | AltriDatiIdentificativi/Sede)[1]">
      <div><span class="etichetta">Sede: </span><xsl:value-of select="Indirizzo"/><xsl:text> </xsl:text><xsl:value-of select="NumeroCivico"/> - <xsl:value-of select="CAP"/><xsl:text> </xsl:text><xsl:value-of select="Comune"/>
        <xsl:if test="Provincia"> (<xsl:value-of select="Provincia"/>)</xsl:if><xsl:text> </xsl:text><xsl:value-of select="Nazione"/></div>
    </xsl:for-each>
    <xsl:for-each select="Contatti/*"><div><span class="etichetta"><xsl:value-of select="local-name()"/>: </span><xsl:value-of select="."/></div></xsl:for-each>
  </xsl:template>

  <xsl:template match="FatturaElettronicaBody">
    <xsl:for-each select="DatiGenerali/DatiGeneraliDocumento">
      <h2>Documento <xsl:value-of select="TipoDocumento"/> numero <xsl:value-of select="Numero"/> del <xsl:value-of select="Data"/></h2>
      <div><span class="etichetta">Valuta: </span><xsl:value-of select="Divisa"/></div>
      <xsl:if test="ImportoTotaleDocumento"><div><span class="etichetta">Importo totale documento: </span><xsl:value-of select="ImportoTotaleDocumento"/></div></xsl:if>
      <xsl:for-each select="Causale"><div><span class="etichetta">Causale: </span><xsl:value-of select="."/></div></xsl:for-each>
      <xsl:for-each select="DatiRitenuta"><div><span class="etichetta">Ritenuta: </span><xsl:value-of select="TipoRitenuta"/> - <xsl:value-of select="AliquotaRitenuta"/>% - <xsl:value-of select="ImportoRitenuta"/> (causale <xsl:value-of select="CausalePagamento"/>)</div></xsl:for-each>
      <xsl:for-each select="DatiBollo"><div><span class="etichetta">Bollo virtuale: </span><xsl:value-of select="BolloVirtuale"/><xsl:text> </xsl:text><xsl:value-of select="ImportoBollo"/></div></xsl:for-each>
    </xsl:for-each>
    <xsl:for-each select="DatiGenerali/DatiFattureCollegate | DatiGenerali/DatiFatturaRettificata">
      <div><span class="etichetta">Fattura collegata / rettificata: </span><xsl:value-of select="IdDocumento | NumeroFR"/><xsl:text> </xsl:text><xsl:value-of select="Data | DataFR"/></div>
    </xsl:for-each>

    <h2>Dettaglio beni e servizi</h2>
    <xsl:choose>
      <xsl:when test="DatiBeniServizi/DettaglioLinee">
        <table>
          <tr><th>Nr.</th><th>Descrizione</th><th>Quantità</th><th>U.M.</th><th>Prezzo unitario</th><th>Prezzo totale</th><th>IVA %</th><th>Natura</th></tr>
          <xsl:for-each select="DatiBeniServizi/DettaglioLinee">
            <tr><td><xsl:value-of select="NumeroLinea"/></td><td><xsl:value-of select="Descrizione"/></td><td class="num"><xsl:value-of select="Quantita"/></td>
              <td><xsl:value-of select="UnitaMisura"/></td><td class="num"><xsl:value-of select="PrezzoUnitario"/></td><td class="num"><xsl:value-of select="PrezzoTotale"/></td>
              <td class="num"><xsl:value-of select="AliquotaIVA"/></td><td><xsl:value-of select="Natura"/></td></tr>
          </xsl:for-each>
        </table>
        <h2>Dati di riepilogo per aliquota IVA e natura</h2>
        <table>
          <tr><th>IVA %</th><th>Natura</th><th>Imponibile</th><th>Imposta</th><th>Esigibilità</th><th>Riferimento normativo</th></tr>
          <xsl:for-each select="DatiBeniServizi/DatiRiepilogo">
            <tr><td class="num"><xsl:value-of select="AliquotaIVA"/></td><td><xsl:value-of select="Natura"/></td><td class="num"><xsl:value-of select="ImponibileImporto"/></td>
              <td class="num"><xsl:value-of select="Imposta"/></td><td><xsl:value-of select="EsigibilitaIVA"/></td><td><xsl:value-of select="RiferimentoNormativo"/></td></tr>
          </xsl:for-each>
        </table>
      </xsl:when>
      <xsl:otherwise>
        <table>
          <tr><th>Descrizione</th><th>Importo</th><th>Imposta</th><th>IVA %</th><th>Natura</th></tr>
          <xsl:for-each select="DatiBeniServizi">
            <tr><td><xsl:value-of select="Descrizione"/></td><td class="num"><xsl:value-of select="Importo"/></td><td class="num"><xsl:value-of select="DatiIVA/Imposta"/></td>
              <td class="num"><xsl:value-of select="DatiIVA/Aliquota"/></td><td><xsl:value-of select="Natura"/></td></tr>
          </xsl:for-each>
        </table>
      </xsl:otherwise>
    </xsl:choose>

    <xsl:if test="DatiPagamento">
      <h2>Dati relativi al pagamento</h2>
      <table>
        <tr><th>Condizioni</th><th>Modalità</th><th>Scadenza</th><th>Importo</th><th>IBAN</th></tr>
        <xsl:for-each select="DatiPagamento/DettaglioPagamento">
          <tr><td><xsl:value-of select="../CondizioniPagamento"/></td><td><xsl:value-of select="ModalitaPagamento"/></td><td><xsl:value-of select="DataScadenzaPagamento"/></td>
            <td class="num"><xsl:value-of select="ImportoPagamento"/></td><td><xsl:value-of select="IBAN"/></td></tr>
        </xsl:for-each>
      </table>
    </xsl:if>

    <xsl:if test="Allegati">
      <h2>Allegati</h2>
      <xsl:for-each select="Allegati"><div><xsl:value-of select="NomeAttachment"/><xsl:text> </xsl:text><xsl:value-of select="DescrizioneAttachment"/></div></xsl:for-each>
    </xsl:if>
  </xsl:template>
</xsl:stylesheet>
