<?xml version="1.0" encoding="utf-8"?>
<!-- The free-choice invoices as HTML: the data of ContractInvoicePrintDataGenerator (InvoiceDataSet) that
     Udskriv in the Fritvalg tab (keyword invoicePrintingTemplate) transforms, each invoice with its lines. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" />
  <xsl:template match="/InvoiceDataSet">
    <xsl:for-each select="invoice">
      <h2>Faktura <xsl:value-of select="externalInvoiceId" /></h2>
      <table class="invoiceData">
        <tr><td>Patient</td><td><xsl:value-of select="patientId" /></td></tr>
        <tr><td>Klinik</td><td><xsl:value-of select="clinicName" /><xsl:text> </xsl:text><xsl:value-of select="clinicStreetAddress" /><xsl:text> </xsl:text><xsl:value-of select="clinicZip" /></td></tr>
        <tr><td>CVR nr.</td><td><xsl:value-of select="clinicVatId" /></td></tr>
        <tr><td>Ydernr.</td><td><xsl:value-of select="clinicContractorId" /></td></tr>
        <tr><td>Behandlingsdato</td><td><xsl:value-of select="substring(treatmentDate, 1, 10)" /></td></tr>
        <tr><td>Faktureringsdato</td><td><xsl:value-of select="substring(billingDate, 1, 10)" /></td></tr>
        <tr><td>Beskrivelse</td><td><xsl:value-of select="description" /></td></tr>
        <tr><td>I alt</td><td><xsl:value-of select="totalPrice" /></td></tr>
      </table>
      <table class="invoiceLines">
        <tr><th>Afregn.</th><th>Antal</th><th>Beskrivelse</th><th>Beløb</th><th>Korrektion</th><th>Pat and</th><th>Komm and</th></tr>
        <xsl:for-each select="line">
          <tr>
            <td><xsl:value-of select="healthcareId" /></td>
            <td><xsl:value-of select="amount" /></td>
            <td><xsl:value-of select="description" /></td>
            <td><xsl:value-of select="unitPrice" /></td>
            <td><xsl:value-of select="correction" /></td>
            <td><xsl:value-of select="patientPart" /></td>
            <td><xsl:value-of select="countyPart" /></td>
          </tr>
        </xsl:for-each>
      </table>
    </xsl:for-each>
  </xsl:template>
</xsl:stylesheet>
