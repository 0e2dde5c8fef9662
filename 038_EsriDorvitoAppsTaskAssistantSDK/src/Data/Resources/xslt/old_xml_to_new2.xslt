<?xml version="1.0" encoding="utf-8"?>
<!-- Upgrades a workflow of the old format (diventryform, task_task) to the current one (root, root_task,
     task_step). DynamicXSLT adds a branch to the new-cmditem choice for each old-to-new command entry
     of the translation files: "ESRI.xxxx.yyyy;" is the place holder of a whole command, "ESRI.xxxx.yyyy."
     and "ESRI.New_xxxx.yyyy." those of a ProgID prefix. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="xml" indent="yes" />
  <xsl:template match="@*|node()">
    <xsl:copy><xsl:apply-templates select="@*|node()" /></xsl:copy>
  </xsl:template>
  <xsl:template match="diventryform">
    <root><xsl:apply-templates select="@*|node()" /></root>
  </xsl:template>
  <xsl:template match="diventryform/task_task">
    <root_task><xsl:apply-templates select="@*|node()" /></root_task>
  </xsl:template>
  <xsl:template match="task_task">
    <task_step><xsl:apply-templates select="@*|node()" /></task_step>
  </xsl:template>
  <xsl:template match="arcmapcmditem">
    <xsl:variable name="old-cmditem" select="normalize-space(.)" />
    <xsl:variable name="new-cmditem">
      <xsl:choose>
        <xsl:when test="starts-with($old-cmditem, 'ESRI.xxxx.yyyy;')">ESRI.New_xxxx.yyyy</xsl:when>
        <xsl:when test="$old-cmditem = ''" />
        <xsl:when test="starts-with($old-cmditem, 'ESRI.xxxx.yyyy.')">
          <xsl:choose>
            <xsl:when test="contains($old-cmditem, ';')"><xsl:value-of select="concat('ESRI.New_xxxx.yyyy.', substring-after(substring-before($old-cmditem, ';'), 'ESRI.xxxx.yyyy.'), ';', substring-after($old-cmditem, ';'))" /></xsl:when>
            <xsl:otherwise><xsl:value-of select="concat('ESRI.New_xxxx.yyyy.', substring-after($old-cmditem, 'ESRI.xxxx.yyyy.'))" /></xsl:otherwise>
          </xsl:choose>
        </xsl:when>
      </xsl:choose>
    </xsl:variable>
    <arcmapcmditem>
      <xsl:choose>
        <xsl:when test="string($new-cmditem)"><xsl:value-of select="$new-cmditem" /></xsl:when>
        <xsl:otherwise><xsl:value-of select="$old-cmditem" /></xsl:otherwise>
      </xsl:choose>
    </arcmapcmditem>
  </xsl:template>
</xsl:stylesheet>
