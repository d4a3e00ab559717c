<?xml version="1.0" encoding="UTF-8"?>
<!-- GPX 1.0 to GPX 1.1, as the GPX loader (FunctionsXml.LoadGpx) reads a 1.0 file:
     elements move to the 1.1 namespace, the file's name/desc/author/email/url/time/keywords/bounds
     go into metadata, url and urlname become link, 1.0-only elements (course, speed) are dropped. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform"
  xmlns:g="http://www.topografix.com/GPX/1/0" xmlns="http://www.topografix.com/GPX/1/1"
  exclude-result-prefixes="g">
  <xsl:output method="xml" indent="yes" encoding="UTF-8"/>

  <xsl:template match="/g:gpx">
    <gpx version="1.1" creator="{@creator}">
      <metadata>
        <xsl:apply-templates select="g:name|g:desc"/>
        <xsl:if test="g:author|g:email">
          <author>
            <xsl:if test="g:author"><name><xsl:value-of select="g:author"/></name></xsl:if>
            <xsl:if test="g:email">
              <email id="{substring-before(g:email,'@')}" domain="{substring-after(g:email,'@')}"/>
            </xsl:if>
          </author>
        </xsl:if>
        <xsl:call-template name="link"/>
        <xsl:apply-templates select="g:time|g:keywords|g:bounds"/>
      </metadata>
      <xsl:apply-templates select="g:wpt|g:rte|g:trk"/>
    </gpx>
  </xsl:template>

  <xsl:template name="link">
    <xsl:if test="g:url">
      <link href="{g:url}">
        <xsl:if test="g:urlname"><text><xsl:value-of select="g:urlname"/></text></xsl:if>
      </link>
    </xsl:if>
  </xsl:template>

  <xsl:template match="g:url">
    <xsl:for-each select="..">
      <xsl:call-template name="link"/>
    </xsl:for-each>
  </xsl:template>

  <xsl:template match="g:urlname|g:course|g:speed"/>

  <xsl:template match="g:*">
    <xsl:element name="{local-name()}">
      <xsl:copy-of select="@*"/>
      <xsl:apply-templates/>
    </xsl:element>
  </xsl:template>
</xsl:stylesheet>
