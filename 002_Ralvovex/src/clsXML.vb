''' <summary>
''' Typed readers over XML nodes. A type name not listed in the Select Case falls through and
''' returns Nothing.
''' </summary>
Public Class clsXML

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' CONVERT: XmlNode + ID +TYPE => TO->Object</summary>
	''' <param name="xmlNode">The node to search from.</param>
	''' <param name="xmlnsManager">Namespace manager used for the search.</param>
	''' <param name="strID">The name (ID) of the node to find.  EXAMPLE: Root/Show/ShowName</param>
	''' <param name="strType">Node content cast to return: string | date | boolean | number</param>
	''' <returns>Object: strType</returns>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Function NodeToObject(ByVal xmlNode As System.Xml.XmlNode, ByVal xmlnsManager As System.Xml.XmlNamespaceManager, ByVal strID As String, Optional ByVal strType As String = "string") As Object
		Dim nodeChild As System.Xml.XmlNode
		Dim obOut As Object = Nothing
		' strID is an XPath relative to xmlNode, resolved through xmlnsManager. Only the first
		' match is read.
		nodeChild = xmlNode.SelectSingleNode(strID, xmlnsManager)
		Select Case strType
			Case "date"
				' MAKE DATE
				If nodeChild Is Nothing Then
					obOut = Nothing
				Else
					Dim strText As String = nodeChild.InnerText
					' RETURN NOTHING IF NOT A DATE
					If IsDate(strText) Then
						obOut = CDate(strText)
					End If
				End If
			Case "string" 'DEFAULT FOR NULLS TOO.
				If nodeChild Is Nothing Then
					' NOTES NOT FOUND.
					obOut = Nothing
				Else
					' RETURN STRING
					obOut = nodeChild.InnerText
				End If
			Case "boolean"
				If nodeChild Is Nothing Then
					' NOTES NOT FOUND.
					obOut = Nothing
				Else
					' NOTE: xsd.exe casts PostgreSQL null data into MS DB-null and throws excep'n
					' Numeric text is True only for 1; words such as true or false read as Booleans.
					obOut = If(IsNumeric(nodeChild.InnerText), CDbl(nodeChild.InnerText) = 1, CBool(nodeChild.InnerText))
				End If
			Case "number"
				' A missing node and non-numeric text both yield Integer 0, while numeric text
				' yields a Double. Convert the boxed result rather than casting it to one type.
				If nodeChild Is Nothing Then
					obOut = 0
				ElseIf IsNumeric(nodeChild.InnerText) Then
					' EXCEPT: CINT("2.1")did not work.
					obOut = CDbl(nodeChild.InnerText)
				Else
					' NOT A NUMBER
					obOut = 0
				End If
		End Select
		Return obOut
	End Function

	''' ----------------------------------------------------------------------------------------------------
	''' <summary>
	''' Returns the first element with the given tag, converted to the output type.
	''' </summary>
	''' <param name="xmlDoc">The document to search.</param>
	''' <param name="strTag">The tag name of the element.</param>
	''' <param name="strOutputType">string | html | date | bytes | boolean</param>
	''' ----------------------------------------------------------------------------------------------------
	Public Shared Function GetFirstElem(ByVal xmlDoc As System.Xml.XmlDocument, ByVal strTag As String, Optional ByVal strOutputType As String = "string") As Object
		' GetElementsByTagName searches the whole document and only the first match is used. When
		' no element has the tag, Nothing is returned.
		Dim lst As Xml.XmlNodeList
		Dim strVal As String
		Dim obOut As Object = Nothing

		' VALIDATE
		lst = xmlDoc.GetElementsByTagName(strTag)
		If lst.Count = 0 Then Return obOut

		' RETRIEVE
		strVal = lst(0).InnerText

		' PROCESS
		Select Case strOutputType
			Case "string"
				obOut = strVal
			Case "html"
				' Convert to STRING
				obOut = clsStringUtils.XMLEscape(strVal, False)
			' Parsed with the current culture. Text that is not a date returns Nothing.
			Case "date"
				' Convert to DATE
				If IsDate(strVal) Then obOut = CDate(strVal)
			Case "bytes"
				' FORMAT: 1KB
				obOut = clsFileSize.FormatBytes(clsUtils.ToDouble(strVal))
			Case "boolean"
				' Accepts "True" or "False" in any letter case, and numeric text, where nonzero is
				' True. Any other text throws.
				obOut = CType(strVal, Boolean)
		End Select
		Return obOut
	End Function
End Class
