<?xml version="1.0" encoding="utf-8"?>
<!-- Turns the XML of MorningGoalsGenerator.createXmlFromDataset into the HTML fragment that
     goes into the Morning Goals mail: one block per Folder, its items by priority, then its counts. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" indent="no"/>
  <xsl:template match="/MorningGoals">
    <div class="MorningGoals">
      <font face="Verdana" size="2">
        <xsl:if test="InfoBlurb/@ShowInfoBlurb = 'True'">
          <p>My goals for today, with the items I plan to work on from each folder.</p>
        </xsl:if>
        <xsl:for-each select="Folder">
          <p>
            <b>
              <xsl:choose>
                <xsl:when test="@url != ''"><a href="{@url}"><xsl:value-of select="@name"/></a></xsl:when>
                <xsl:otherwise><xsl:value-of select="@name"/></xsl:otherwise>
              </xsl:choose>
            </b>
            <xsl:text> - </xsl:text><xsl:value-of select="Summary/TotalItemCount"/> items, <xsl:value-of select="Summary/ImportantItemCount"/> important</p>
          <xsl:if test="Item">
            <table border="1" cellspacing="0" cellpadding="2">
              <tr><th>!</th><th>PNo</th><th>Subject</th><th>From</th><th>Status</th><th>Estimated</th><th>Actual</th><th>Required</th></tr>
              <xsl:for-each select="Item">
                <xsl:sort select="@PNo" data-type="number" order="descending"/>
                <tr>
                  <td><xsl:value-of select="@Important"/></td>
                  <td><xsl:value-of select="@PNo"/></td>
                  <td><xsl:value-of select="@Subject"/></td>
                  <td><xsl:value-of select="@From"/></td>
                  <td><xsl:value-of select="@Status"/></td>
                  <td><xsl:value-of select="@EstimatedHours"/></td>
                  <td><xsl:value-of select="@ActualHours"/></td>
                  <td><xsl:value-of select="@DateRequired"/></td>
                </tr>
              </xsl:for-each>
            </table>
          </xsl:if>
        </xsl:for-each>
      </font>
    </div>
  </xsl:template>
</xsl:stylesheet>
