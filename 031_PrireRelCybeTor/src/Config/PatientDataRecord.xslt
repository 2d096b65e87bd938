<?xml version="1.0" encoding="utf-8"?>
<!-- The patient's data card as HTML: the data of PatientPrintDataGenerator (PatientDataset) that the
     journal print (024 PrintHelper) and the patient print (keyword patientPrintingTemplate) transform. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" />
  <xsl:template match="/PatientDataset">
    <xsl:for-each select="patient">
      <h2><xsl:value-of select="firstName" /><xsl:text> </xsl:text><xsl:value-of select="lastName" /></h2>
      <table class="patientData">
        <tr><td>CPR nr.</td><td><xsl:value-of select="cpr" /></td></tr>
        <tr><td>Adresse</td><td><xsl:value-of select="coName1" /><xsl:text> </xsl:text><xsl:value-of select="streetAddress1" /></td></tr>
        <tr><td>Post nr. og by</td><td><xsl:value-of select="zip1" /><xsl:text> </xsl:text><xsl:value-of select="city1" /></td></tr>
        <tr><td>Telefon</td><td><xsl:value-of select="privatePhoneNumber" /></td></tr>
        <tr><td>Mobil</td><td><xsl:value-of select="mobilePhoneNumber" /></td></tr>
        <tr><td>E-mail</td><td><xsl:value-of select="email" /></td></tr>
        <tr><td>Status</td><td><xsl:value-of select="patientStatus" /></td></tr>
        <tr><td>Skole</td><td><xsl:value-of select="schoolName" /><xsl:text> </xsl:text><xsl:value-of select="schoolClass" /></td></tr>
      </table>
      <xsl:if test="event">
        <h3>Hændelser</h3>
        <ul>
          <xsl:for-each select="event">
            <li><xsl:value-of select="currentStateText" /></li>
          </xsl:for-each>
        </ul>
      </xsl:if>
    </xsl:for-each>
  </xsl:template>
</xsl:stylesheet>
