<?xml version="1.0" encoding="utf-8"?>
<!--
  Import template: the converter writes the CSV as the text of one <ROOT> element (the header
  line, then one record per line, fields split by commas). This makes the upload XML the main
  program reads into its Sheet1 tables: one <Sheet1> per record and one element per field,
  named by the header line (blanks and punctuation dropped, e.g. "Quantity A" gives QuantityA).
  Empty lines are skipped; fields with no header name are left out.
-->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="xml" indent="yes" encoding="utf-8"/>
  <xsl:param name="sep" select="','"/>
  <xsl:variable name="strip">&#9; /\()$%#&amp;;:,.'"?!*+=[]{}@&lt;&gt;|^~`</xsl:variable>

  <xsl:template match="/">
    <NewDataSet>
      <xsl:call-template name="lines">
        <xsl:with-param name="text" select="translate(ROOT, '&#13;', '')"/>
      </xsl:call-template>
    </NewDataSet>
  </xsl:template>

  <!-- The first non-empty line is the header; every later one is a record. -->
  <xsl:template name="lines">
    <xsl:param name="text"/>
    <xsl:param name="header" select="''"/>
    <xsl:if test="$text != ''">
      <xsl:variable name="line">
        <xsl:choose>
          <xsl:when test="contains($text, '&#10;')"><xsl:value-of select="substring-before($text, '&#10;')"/></xsl:when>
          <xsl:otherwise><xsl:value-of select="$text"/></xsl:otherwise>
        </xsl:choose>
      </xsl:variable>
      <xsl:variable name="isData" select="normalize-space($line) != '' and $header != ''"/>
      <xsl:if test="$isData">
        <Sheet1>
          <xsl:call-template name="fields">
            <xsl:with-param name="line" select="$line"/>
            <xsl:with-param name="header" select="$header"/>
          </xsl:call-template>
        </Sheet1>
      </xsl:if>
      <xsl:call-template name="lines">
        <xsl:with-param name="text" select="substring-after($text, '&#10;')"/>
        <xsl:with-param name="header">
          <xsl:choose>
            <xsl:when test="$header = '' and normalize-space($line) != ''"><xsl:value-of select="$line"/></xsl:when>
            <xsl:otherwise><xsl:value-of select="$header"/></xsl:otherwise>
          </xsl:choose>
        </xsl:with-param>
      </xsl:call-template>
    </xsl:if>
  </xsl:template>

  <!-- One element per field, named by the header field in the same position. -->
  <xsl:template name="fields">
    <xsl:param name="line"/>
    <xsl:param name="header"/>
    <xsl:variable name="more" select="contains($line, $sep)"/>
    <xsl:variable name="value">
      <xsl:choose>
        <xsl:when test="$more"><xsl:value-of select="substring-before($line, $sep)"/></xsl:when>
        <xsl:otherwise><xsl:value-of select="$line"/></xsl:otherwise>
      </xsl:choose>
    </xsl:variable>
    <xsl:variable name="title">
      <xsl:choose>
        <xsl:when test="contains($header, $sep)"><xsl:value-of select="substring-before($header, $sep)"/></xsl:when>
        <xsl:otherwise><xsl:value-of select="$header"/></xsl:otherwise>
      </xsl:choose>
    </xsl:variable>
    <xsl:variable name="name" select="translate($title, $strip, '')"/>
    <xsl:if test="$name != ''">
      <xsl:choose>
        <xsl:when test="contains('0123456789-', substring($name, 1, 1))">
          <xsl:element name="{concat('_', $name)}"><xsl:value-of select="normalize-space($value)"/></xsl:element>
        </xsl:when>
        <xsl:otherwise>
          <xsl:element name="{$name}"><xsl:value-of select="normalize-space($value)"/></xsl:element>
        </xsl:otherwise>
      </xsl:choose>
    </xsl:if>
    <xsl:if test="$more">
      <xsl:call-template name="fields">
        <xsl:with-param name="line" select="substring-after($line, $sep)"/>
        <xsl:with-param name="header" select="substring-after($header, $sep)"/>
      </xsl:call-template>
    </xsl:if>
  </xsl:template>
</xsl:stylesheet>
