' Builds HTML page fragments as strings for a hosting browser control: StartHTML opens a document
' with a stylesheet and body tag, page content goes in between, and EndHTML closes it. The colour
' and font fields are shared module state that StartHTML reads each time it runs, so the setters
' affect only pages started after they are called. StartHTMLWithTimeout adds a countdown script
' whose body onload starts the ticking. AddJavaTextStrike emits a click handler that toggles
' strike-through and reports the clicked item back to the host through window.external.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Drawing

Module modHTML

  ''' <summary>
  ''' Defaults for the body and span.q/td.q styles, replaced by the HTMLSet* methods; the colour
  ''' setters store "#rrggbb" from GetHexColor.
  ''' </summary>
  Private m_sBGColor As String = "E4F2Ff"
  Private m_sColor As String = "000000"
  Private m_sFontFamily As String = "Arial"
  Private m_sFontSize As String = "12"

  ''' <summary>
  ''' Returns a script defining doMark, which toggles strike-through on an element and notifies the
  ''' host with its four-character suffix.
  ''' </summary>
  Public Function AddJavaTextStrike(ByVal bUnstrike As Boolean) As String
    Dim sHTML As String
    sHTML = "<script language='JavaScript1.2'>"
    sHTML = sHTML & "function doMark() {"
    sHTML = sHTML & "  var sOpenMenuID = '';"
    sHTML = sHTML & "  var eSrc = window.event.srcElement;"
    sHTML = sHTML & "  window.event.cancelBubble = true;"
    ' The last four characters of the clicked element's id select the target, so id "Q0012" gives
    ' nMenuNum "0012" and target 'ABQ0012'.
    sHTML = sHTML & "  var nMenuNum = eSrc.id.substring(eSrc.id.length - 4, eSrc.id.length);"
    sHTML = sHTML & "  sOpenMenuID = 'ABQ' + nMenuNum;"
    sHTML = sHTML & "  if (document.all[sOpenMenuID].style.textDecoration=='none') {"
    sHTML = sHTML & "    document.all[sOpenMenuID].style.textDecoration= 'line-through';"
    sHTML = sHTML & "    window.external.VBMarkCharacter(nMenuNum);"
    ' When bUnstrike is False, no else branch is emitted, so clicking an already struck item
    ' changes nothing and calls nothing.
    If bUnstrike = True Then
      sHTML = sHTML & "  }else{"
      sHTML = sHTML & "    document.all[sOpenMenuID].style.textDecoration= 'none';"
      sHTML = sHTML & "    window.external.VBMarkCharacter(nMenuNum);"
    End If
    sHTML = sHTML & "  }"
    sHTML = sHTML & "}"
    sHTML = sHTML & "</script>"

    Return sHTML
  End Function

  ''' <summary>
  ''' Returns a countdown script that navigates to the href of the element with id sTimeoutButton
  ''' (default 'SOLVEBUTTON') once the time runs out.
  ''' </summary>
  Public Function AddJavaTimerFunctions(ByRef lTimeoutSeconds As Integer, Optional ByRef sTimeoutButton As String = "") As Object

    Dim sHTML As String = ""
    sHTML = sHTML & "<script language='JavaScript1.2'>"
    If sTimeoutButton = "" Then
      sHTML = sHTML & "var sSolveMenuID='SOLVEBUTTON';"
    Else
      sHTML = sHTML & "var sSolveMenuID='" & sTimeoutButton & "';"
    End If
    ' Start is taken when the script is parsed, so the countdown runs from page load.
    sHTML = sHTML & "var Jetzt = new Date();"
    sHTML = sHTML & "var Start = Jetzt.getTime();"
    sHTML = sHTML & "function ZeitAnzeigen () {"
    sHTML = sHTML & "  var absSekunden = Math.round(ZeitBerechnen());"
    sHTML = sHTML & "  if (absSekunden<=0) {"
    sHTML = sHTML & "Start = Jetzt.getTime();"
    sHTML = sHTML & "window.location.href=document.all[sSolveMenuID].href;"
    sHTML = sHTML & "  }"
    sHTML = sHTML & "  var relSekunden = absSekunden % 60;"
    ' Subtracting 30 before rounding yields whole minutes: 125 s gives round(1.58) = 2 and
    ' "02:05", while 119 s gives round(1.48) = 1 and "01:59".
    sHTML = sHTML & "  var absMinuten = Math.abs(Math.round((absSekunden - 30) / 60));"
    sHTML = sHTML & "  var anzSekunden = '' + ((relSekunden > 9) ? relSekunden : '0' + relSekunden);"
    sHTML = sHTML & "  var anzMinuten = '' + ((absMinuten > 9) ? absMinuten : '0' + absMinuten);"
    ' The page must contain a form named Anzeige with a field named Zeit, or each tick fails here.
    sHTML = sHTML & "  window.document.Anzeige.Zeit.value = anzMinuten + ':' + anzSekunden;"
    sHTML = sHTML & "  window.setTimeout(' ZeitAnzeigen()', 1000);"
    sHTML = sHTML & "}"
    sHTML = sHTML & "function ZeitBerechnen () {"
    sHTML = sHTML & "  var Immernoch = new Date();"
    ' The limit is written into the script as a millisecond literal, and the Integer product
    ' overflows for values above 2,147,483 seconds.
    sHTML = sHTML & "  return ((" & CInt(lTimeoutSeconds * 1000) & "-(Immernoch.getTime() - Start)) / 1000);"
    sHTML = sHTML & "}"
    sHTML = sHTML & "</script>"
    AddJavaTimerFunctions = sHTML
  End Function

  Private Function GetHexColor(ByVal colorObj As Color) As String
    ' The RGB part of the ARGB value as six hex digits, so "#e4f2ff"; named colours such as
    ' Color.Red give theirs too.
    GetHexColor = "#" & (colorObj.ToArgb() And &HFFFFFF).ToString("x6")
  End Function

  Public Sub HTMLSetBGColor(ByVal colorObj As Color)
    m_sBGColor = GetHexColor(colorObj)
  End Sub

  Public Sub HTMLSetColor(ByVal colorObj As Color)
    m_sColor = GetHexColor(colorObj)
  End Sub

  Public Sub HTMLSetFontFamily(ByVal sFFamily As String)
    m_sFontFamily = sFFamily
  End Sub

  Public Sub HTMLSetFontSize(ByVal iFSize As Integer)
    m_sFontSize = iFSize.ToString
  End Sub

  Public Function StartHTMLWithTimeout(ByRef lTimeoutSeconds As Integer, Optional ByRef sTimeoutButton As String = "") As String
    Dim sResult As String
    ' The first tick runs one second after load, and each tick then schedules the next one.
    sResult = StartHTML(, " onload='window.setTimeout(""ZeitAnzeigen()"", 1000)'")
    sResult = sResult & AddJavaTimerFunctions(lTimeoutSeconds, sTimeoutButton)
    StartHTMLWithTimeout = sResult
  End Function

  ''' <summary>
  ''' sBodyArgs is inserted verbatim into the body tag, which is how StartHTMLWithTimeout attaches
  ''' its onload handler.
  ''' </summary>
  Public Function StartHTML(Optional ByRef sFilename As String = "", Optional ByRef sBodyArgs As String = "") As String
    Dim sHTML As String = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.0 Transitional//EN"">"
    sHTML = sHTML & "<html><head>"
    sHTML = sHTML & "<style type=""Text/css"">"
    sHTML = sHTML & "<!--"
    ' The span.q and td.q styles use the module colours and font, while the other rules use fixed
    ' fonts and sizes.
    sHTML = sHTML & "@media screen { body{color:" & m_sColor & "; background-color:" & m_sBGColor & "; font-family:arial,verdana,helvetica, sans-serif;font-size:8 } span.q{cursor:crosshair; color:" & m_sColor & "; background-color:" & m_sBGColor & "; font-family: " & m_sFontFamily & "; font-size:" & m_sFontSize & "; text-decoration:'none';} td.q{cursor:crosshair; color:" & m_sColor & "; background-color:" & m_sBGColor & "; font-family: " & m_sFontFamily & "; font-size:" & m_sFontSize & "; text-decoration:'none';} " & _
                            "td{font-family:arial, verdana, sans-serif;font-size:" & 11 & "} " & _
                            "td.footnoteHeader{colspan=2; text-align:center; background-color:#d3e1eE; color:#000000; font-family:arial, verdana, sans-serif;font-size:" & 10 & "} " & _
                            "td.footnote{background-color:#f3FfFf; color:#000000; font-family:arial, verdana, sans-serif;font-size:" & 8 & "} " & _
                            "td.title{font-family:arial, verdana, sans-serif;font-size:" & 8 & "} " & _
                            "h2{color:A3C6ED; " & _
                              "font-family: arial,verdana,helvetica, sans-serif;font-size:18;text-decoration:none}}"
    sHTML = sHTML & "a.button{text-decoration:none; color:#000000; background-color:#eeeeee; border=1}" & _
                    "a.button:hover{text-decoration:underline; color:#000000; background-color:#cccccc}" & _
                    "a{text-decoration:none;color:#101010}" & _
                    "a:hover{text-decoration:underline;}"
    sHTML = sHTML & "</style>"
    ' The returned string ends inside an open body, so the caller must append EndHTML after the
    ' content.
    sHTML = sHTML & "</head><body marginheight=0 marginwidth=0 leftmargin=0 topmargin=0 " & sBodyArgs & ">"
    Return sHTML
  End Function

  ''' <summary>
  ''' Closes the body and html elements left open by StartHTML.
  ''' </summary>
  Public Function EndHTML() As String
    Dim sHTML As String
    sHTML = "</body></html>"
    Return sHTML
  End Function


End Module
