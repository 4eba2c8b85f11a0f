' Stand-in for Microsoft.Office.Interop.Excel: writes the text boxes and lines made through Shapes
' into a saved .xlsx (one drawing part per sheet), with DocumentFormat.OpenXml, the package under
' ClosedXML 0.95.4. Positions are absolute, in points from the sheet's corner.
Imports ClosedXML.Excel
Imports DocumentFormat.OpenXml.Packaging
Imports Xdr = DocumentFormat.OpenXml.Drawing.Spreadsheet
Imports S = DocumentFormat.OpenXml.Spreadsheet

Namespace Microsoft.Office.Interop.Excel

    Friend Module Drawings

        Private Const EmuPerPoint As Long = 12700

        ''' <summary>
        ''' Adds the shapes of each sheet to the workbook in ms (written by ClosedXML).
        ''' </summary>
        Friend Sub AddShapes(ByVal ms As System.IO.MemoryStream, ByVal lists As Dictionary(Of IXLWorksheet, List(Of Shape)))
            If Not lists.Values.Any(Function(l) l.Count > 0) Then Return
            Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(ms, True)
                Dim wbPart As WorkbookPart = doc.WorkbookPart
                For Each pair As KeyValuePair(Of IXLWorksheet, List(Of Shape)) In lists
                    If pair.Value.Count = 0 Then Continue For
                    Dim strName As String
                    Try
                        strName = pair.Key.Name
                    Catch ex As Exception
                        Continue For
                    End Try
                    Dim sheet As S.Sheet = wbPart.Workbook.Sheets.Elements(Of S.Sheet)().FirstOrDefault(Function(x) x.Name.Value = strName)
                    If sheet Is Nothing Then Continue For
                    Dim wsPart As WorksheetPart = DirectCast(wbPart.GetPartById(sheet.Id.Value), WorksheetPart)
                    Dim dPart As DrawingsPart = wsPart.DrawingsPart
                    If dPart Is Nothing Then
                        dPart = wsPart.AddNewPart(Of DrawingsPart)()
                        dPart.WorksheetDrawing = New Xdr.WorksheetDrawing()
                        Dim drawing As New S.Drawing() With {.Id = wsPart.GetIdOfPart(dPart)}
                        ' <drawing> comes before these elements of a worksheet, if they are there.
                        Dim after As DocumentFormat.OpenXml.OpenXmlElement = wsPart.Worksheet.ChildElements.FirstOrDefault(
                            Function(e) TypeOf e Is S.LegacyDrawing OrElse TypeOf e Is S.LegacyDrawingHeaderFooter OrElse TypeOf e Is S.Picture OrElse
                                        TypeOf e Is S.OleObjects OrElse TypeOf e Is S.Controls OrElse TypeOf e Is S.WebPublishItems OrElse
                                        TypeOf e Is S.TableParts OrElse TypeOf e Is S.WorksheetExtensionList)
                        If after Is Nothing Then
                            wsPart.Worksheet.Append(drawing)
                        Else
                            wsPart.Worksheet.InsertBefore(drawing, after)
                        End If
                    End If
                    Dim intId As Integer = 1000
                    For Each s As Shape In pair.Value
                        intId += 1
                        ' Each shape gets an absolute anchor at a fixed point position, unlike
                        ' Excel, which ties the shapes it adds to the cells under them so that
                        ' they move and resize with rows and columns; here resizing rows or
                        ' columns leaves the shapes where they were.
                        dPart.WorksheetDrawing.Append(New Xdr.AbsoluteAnchor(AnchorXml(s, intId)))
                    Next
                    dPart.WorksheetDrawing.Save()
                    wsPart.Worksheet.Save()
                Next
            End Using
        End Sub

        Private Function AnchorXml(ByVal s As Shape, ByVal intId As Integer) As String
            Dim x As Long = CLng(Math.Min(s.Left, s.Left + s.Width) * EmuPerPoint)
            Dim y As Long = CLng(Math.Min(s.Top, s.Top + s.Height) * EmuPerPoint)
            Dim cx As Long = CLng(Math.Abs(s.Width) * EmuPerPoint)
            Dim cy As Long = CLng(Math.Abs(s.Height) * EmuPerPoint)
            Dim sb As New System.Text.StringBuilder()
            sb.Append("<xdr:absoluteAnchor xmlns:xdr=""http://schemas.openxmlformats.org/drawingml/2006/spreadsheetDrawing"" xmlns:a=""http://schemas.openxmlformats.org/drawingml/2006/main"">")
            sb.AppendFormat("<xdr:pos x=""{0}"" y=""{1}""/><xdr:ext cx=""{2}"" cy=""{3}""/>", x, y, cx, cy)
            Dim strFlip As String = String.Empty
            If s.IsLine Then
                If s.Width < 0 Then strFlip &= " flipH=""1"""
                If s.Height < 0 Then strFlip &= " flipV=""1"""
                sb.AppendFormat("<xdr:cxnSp macro=""""><xdr:nvCxnSpPr><xdr:cNvPr id=""{0}"" name=""{1}""/><xdr:cNvCxnSpPr/></xdr:nvCxnSpPr>", intId, Esc(s.Name))
            Else
                sb.AppendFormat("<xdr:sp macro="""" textlink=""""><xdr:nvSpPr><xdr:cNvPr id=""{0}"" name=""{1}""/><xdr:cNvSpPr txBox=""1""/></xdr:nvSpPr>", intId, Esc(s.Name))
            End If
            sb.AppendFormat("<xdr:spPr><a:xfrm{0}><a:off x=""{1}"" y=""{2}""/><a:ext cx=""{3}"" cy=""{4}""/></a:xfrm>", strFlip, x, y, cx, cy)
            sb.AppendFormat("<a:prstGeom prst=""{0}""><a:avLst/></a:prstGeom>", If(s.IsLine, "line", "rect"))
            If Not s.IsLine Then sb.Append("<a:solidFill><a:srgbClr val=""FFFFFF""/></a:solidFill>")
            If s.LineFormat.Visible = Microsoft.Office.Core.MsoTriState.msoFalse Then
                sb.Append("<a:ln><a:noFill/></a:ln>")
            Else
                sb.AppendFormat("<a:ln w=""{0}""{1}><a:solidFill><a:srgbClr val=""{2}""/></a:solidFill></a:ln>",
                                CLng(s.LineFormat.Weight * EmuPerPoint),
                                If(s.LineFormat.Style = Microsoft.Office.Core.MsoLineStyle.msoLineThinThin, " cmpd=""dbl""", ""),
                                Hex6(Palette.FromObject(s.LineFormat.Color.RGB)))
            End If
            sb.Append("</xdr:spPr>")
            If s.IsLine Then
                sb.Append("</xdr:cxnSp>")
            Else
                Dim f As TextFrame = s.Frame
                sb.AppendFormat("<xdr:txBody><a:bodyPr vertOverflow=""clip"" wrap=""square"" lIns=""{0}"" tIns=""{1}"" rIns=""{2}"" bIns=""{3}"" anchor=""{4}""{5}/><a:lstStyle/>",
                                CLng(f.MarginLeft * EmuPerPoint), CLng(f.MarginTop * EmuPerPoint), CLng(f.MarginRight * EmuPerPoint), CLng(f.MarginBottom * EmuPerPoint),
                                If(f.VerticalAlignment = XlVAlign.xlVAlignCenter, "ctr", If(f.VerticalAlignment = XlVAlign.xlVAlignBottom, "b", "t")),
                                If(f.AutoSize, "><a:spAutoFit/></a:bodyPr", ""))
                Dim strAlign As String = If(f.HorizontalAlignment = XlHAlign.xlHAlignCenter, "ctr", If(f.HorizontalAlignment = XlHAlign.xlHAlignRight, "r", "l"))
                For Each strLine As String In s.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
                    sb.AppendFormat("<a:p><a:pPr algn=""{0}""/>", strAlign)
                    If strLine.Length > 0 Then
                        ' The whole text is written as one run per line with the shape's single
                        ' font, size, bold and colour, so no part of a text box can be formatted
                        ' apart from the rest, unlike Excel, where Characters(Start, Length)
                        ' formats just those characters.
                        sb.AppendFormat("<a:r><a:rPr lang=""ja-JP"" sz=""{0}"" b=""{1}""><a:solidFill><a:srgbClr val=""{2}""/></a:solidFill><a:latin typeface=""{3}""/><a:ea typeface=""{3}""/></a:rPr><a:t>{4}</a:t></a:r>",
                                        CInt(s.FontSize * 100), If(s.FontBold, 1, 0), Hex6(s.FontColor), Esc(s.FontName), Esc(strLine))
                    End If
                    sb.Append("</a:p>")
                Next
                sb.Append("</xdr:txBody></xdr:sp>")
            End If
            sb.Append("<xdr:clientData/></xdr:absoluteAnchor>")
            Return sb.ToString()
        End Function

        Private Function Hex6(ByVal c As System.Drawing.Color) As String
            Return c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
        End Function

        Private Function Esc(ByVal s As String) As String
            Return System.Security.SecurityElement.Escape(s)
        End Function

    End Module

End Namespace
