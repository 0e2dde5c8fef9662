<?xml version="1.0" encoding="utf-8"?>
<!-- Prints a workflow summary: each step with its name and description, nested as in the workflow. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" indent="yes" />
  <xsl:param name="checkboxes" select="false()" />
  <xsl:template match="/root">
    <html><body>
      <h3>Workflow<xsl:if test="Author != ''"> by <xsl:value-of select="Author" /></xsl:if></h3>
      <ol><xsl:apply-templates select="root_task|task_step" /></ol>
    </body></html>
  </xsl:template>
  <xsl:template match="root_task|task_step">
    <li>
      <xsl:if test="$checkboxes"><input type="checkbox" /></xsl:if>
      <b><xsl:value-of select="name" /></b>
      <xsl:if test="description != ''"> - <xsl:value-of select="description" /></xsl:if>
      <xsl:if test="task_step"><ol><xsl:apply-templates select="task_step" /></ol></xsl:if>
    </li>
  </xsl:template>
</xsl:stylesheet>
