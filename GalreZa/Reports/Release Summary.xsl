<?xml version="1.0" encoding="utf-8"?>
<!--<EmailSubject>Release Summary</EmailSubject>-->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:template match="/IncidentSummary">
    <html>
      <body style="font-family: Verdana; font-size: 10pt">
        <h3><xsl:value-of select="SummaryName"/></h3>
        <table border="1" cellspacing="0" cellpadding="3">
          <tr><th>PNo</th><th>!</th><th>Subject</th><th>Allocated To</th><th>Status</th><th>Estimated</th><th>Actual</th><th>Accrued</th><th>Completed</th></tr>
          <xsl:for-each select="Incident">
            <tr>
              <td><xsl:value-of select="PNo"/></td>
              <td><xsl:value-of select="Important"/></td>
              <td>
                <xsl:choose>
                  <xsl:when test="string(DateCompleted)"><strike><xsl:value-of select="Subject"/></strike></xsl:when>
                  <xsl:otherwise><xsl:value-of select="Subject"/></xsl:otherwise>
                </xsl:choose>
                <xsl:if test="AdditionalItem = 'True'"> (additional)</xsl:if>
              </td>
              <td><xsl:value-of select="AllocatedTo"/></td>
              <td><xsl:value-of select="Status"/></td>
              <td><xsl:value-of select="EstimatedHours"/></td>
              <td><xsl:value-of select="ActualHours"/></td>
              <td><xsl:value-of select="AccruedTime"/></td>
              <td><xsl:value-of select="DateCompleted"/></td>
            </tr>
          </xsl:for-each>
        </table>
        <p>
          <table border="1" cellspacing="0" cellpadding="3">
            <tr><th></th><th>Estimated</th><th>Actual</th><th>Remainder</th></tr>
            <xsl:for-each select="BasicTotal|AdditionalTotal|GrandTotal">
              <tr><th><xsl:value-of select="name()"/></th><td><xsl:value-of select="Estimated"/></td><td><xsl:value-of select="Actual"/></td><td><xsl:value-of select="Remainder"/></td></tr>
            </xsl:for-each>
          </table>
        </p>
        <xsl:if test="string(ReleaseNotes)"><h4>Release Notes</h4><pre><xsl:value-of select="ReleaseNotes"/></pre></xsl:if>
        <p style="font-size: 8pt">CYVETO eXtreme Emails! Version <xsl:value-of select="ApplicationVersion"/></p>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
