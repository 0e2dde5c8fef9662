<?xml version="1.0" encoding="utf-8"?>
<!-- The workflow summary with a check box before each step. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:import href="TAM_Print.xsl" />
  <xsl:param name="checkboxes" select="true()" />
</xsl:stylesheet>
