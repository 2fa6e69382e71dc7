<?xml version="1.0"?>
<!-- Shows the incident log (eXtremeEmailLogFile, GalreZaLog.xml) as a table. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:template match="/">
    <html>
      <head><title>CYVETO eXtreme Emails! log</title></head>
      <body style="font-family:Tahoma;font-size:8pt">
        <table border="1" cellspacing="0" cellpadding="2">
          <tr><th>Date</th><th>Incident ID</th><th>Subject</th><th>From</th><th>Moved to</th><th>PNo</th><th>Important</th><th>Sent</th><th>Completed</th><th>Estimated</th><th>Actual</th><th>User</th><th>Machine</th></tr>
          <xsl:for-each select="*/IncidentPROLog">
            <tr>
              <td><xsl:value-of select="DateTime"/></td>
              <td><xsl:value-of select="IncidentID"/></td>
              <td><xsl:value-of select="Subject"/></td>
              <td><xsl:value-of select="From"/></td>
              <td><xsl:value-of select="MoveToFolder"/></td>
              <td><xsl:value-of select="PNo"/></td>
              <td><xsl:value-of select="Important"/></td>
              <td><xsl:value-of select="DateSent"/></td>
              <td><xsl:value-of select="DateCompleted"/></td>
              <td><xsl:value-of select="EstimatedHours"/></td>
              <td><xsl:value-of select="ActualHours"/></td>
              <td><xsl:value-of select="UserName"/></td>
              <td><xsl:value-of select="MachineName"/></td>
            </tr>
          </xsl:for-each>
        </table>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
