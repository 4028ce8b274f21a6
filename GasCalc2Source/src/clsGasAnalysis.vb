''' <summary>
''' Keeps one shared gas-analysis dataset in memory, tied to the file name in
''' ClsSettings.CurrentOpenFileName, plus one selected gas row within it. CurrentAnalysis reloads
''' lazily whenever that setting differs from the last loaded name, and ReLoadFile raises
''' CurrentAnalysisChanged; CurrentGas raises CurrentGasChanged only when the selection really
''' changes. Components are the Components columns whose names start with an underscore, taken in
''' column order: their 1-based position serves as table ID, translation key and GAN array index,
''' and the text after the underscore as symbol. HasChanges compares the in-memory XML with the
''' saved file node by node, ignoring order.
''' </summary>
Public Class clsGasAnalysis

#Region "Analysis"

	Public Shared Event CurrentAnalysisChanged As EventHandler(Of AnalysisChangedEventArgs)

	''' <summary>
	''' Name the dataset was last loaded from or saved to; it starts as Nothing and is set to an
	''' empty string by ClearAnalysisAndFileName.
	''' </summary>
	Private Shared LastLoadedFile As String
	Private Shared LastLoadedGasAnalysis As GasAnalysis
	Public Shared ReadOnly Property CurrentAnalysis As GasAnalysis
		Get
			' Any code that changes CurrentOpenFileName triggers a reload on the next read. On
			' first use LastLoadedFile is Nothing, so Equals is False and the file is loaded.
			If Not ClsSettings.CurrentOpenFileName.Equals(LastLoadedFile) Then
				ReLoadFile()
			End If
			Return LastLoadedGasAnalysis
		End Get
	End Property

	''' <summary>
	''' A fresh dataset replaces the old one before reading, so nothing of the previous file
	''' survives a failed read. LastLoadedFile is set even when reading fails, so CurrentAnalysis
	''' does not retry on every access. The event is raised in every handled case, with Nothing as
	''' sender.
	''' </summary>
	Public Shared Sub ReLoadFile()
		Dim fileName = ClsSettings.CurrentOpenFileName
		LastLoadedFile = fileName
		LastLoadedGasAnalysis = New GasAnalysis
		' No gas of the previous analysis stays current.
		CurrentGas = Nothing
		' Security, IO and XML errors show the same translated message with the file name; any
		' other exception type propagates to the caller.
		Try
			LastLoadedGasAnalysis.ReadXml(fileName)
		Catch ex As Security.SecurityException
			Dim Message = String.Format(ClsMultiLanguage.getItemNameFor("ErrorMessageCouldNotReadFile"), fileName)
			Dim Caption = ClsMultiLanguage.getItemNameFor("ErrorCaptionCouldNotReadFile")
			MessageBox.Show(Message, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
		Catch ex As IO.IOException
			Dim Message = String.Format(ClsMultiLanguage.getItemNameFor("ErrorMessageCouldNotReadFile"), fileName)
			Dim Caption = ClsMultiLanguage.getItemNameFor("ErrorCaptionCouldNotReadFile")
			MessageBox.Show(Message, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
		Catch ex As System.Xml.XmlException
			Dim Message = String.Format(ClsMultiLanguage.getItemNameFor("ErrorMessageCouldNotReadFile"), fileName)
			Dim Caption = ClsMultiLanguage.getItemNameFor("ErrorCaptionCouldNotReadFile")
			MessageBox.Show(Message, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
		RaiseEvent CurrentAnalysisChanged(Nothing, New AnalysisChangedEventArgs(LastLoadedGasAnalysis))
	End Sub
	''' <summary>
	''' Writing comes first, so if WriteXml throws, neither name changes. Setting both names to the
	''' same value keeps the next CurrentAnalysis read from reloading. No CurrentAnalysisChanged is
	''' raised, because the dataset stays the same object.
	''' </summary>
	Public Shared Sub SaveFile(ByVal fileName As String)
		LastLoadedGasAnalysis.WriteXml(fileName)
		LastLoadedFile = fileName
		ClsSettings.CurrentOpenFileName = fileName
	End Sub

	Public Shared ReadOnly Property HasChanges As Boolean
		Get
			' An empty name means a document never saved, and a missing file one that could not
			' be read; either counts as changed as soon as it holds any gas.
			If "".Equals(LastLoadedFile) OrElse Not IO.File.Exists(LastLoadedFile) Then
				Return CurrentAnalysis.Gas.Count > 0
			End If

			' The file is loaded afresh and the in-memory data is serialised through GetXml, then
			' the two first top-level nodes are compared. A Nothing XmlResolver keeps Load from
			' fetching external resources such as a DTD.
			Dim openDocNode As New System.Xml.XmlDocument
			openDocNode.XmlResolver = Nothing
			openDocNode.Load(LastLoadedFile)
			Dim currDocNode As New System.Xml.XmlDocument
			currDocNode.LoadXml(CurrentAnalysis.GetXml)
			' A saved file may start with an XML declaration, whose node name is "xml", while
			' GetXml output has none; removing it makes ChildNodes(0) the root element on both
			' sides.
			If openDocNode.ChildNodes.Count > 0 Then
				If openDocNode.ChildNodes.Item(0).Name.Equals("xml") Then
					openDocNode.RemoveChild(openDocNode.ChildNodes.Item(0))
				End If
			End If
			If IsDifferent(currDocNode.ChildNodes(0), openDocNode.ChildNodes(0)) Then
				Return True
			End If
			Return False
		End Get
	End Property

	''' <summary>
	''' Compares names, values, attributes and children regardless of order. Each child only needs some
	''' matching child on the other side, so duplicates are not counted:
	''' &lt;r&gt;&lt;a/&gt;&lt;a/&gt;&lt;/r&gt; and &lt;r&gt;&lt;a/&gt;&lt;/r&gt; compare equal. The
	''' nested loops make each level quadratic in its child count.
	''' </summary>
	Private Shared Function IsDifferent(ByVal node1 As System.Xml.XmlNode, ByVal node2 As System.Xml.XmlNode) As Boolean
		' Elements have a Nothing Value, so this mainly compares text nodes; String.Equals treats
		' two Nothing values as equal.
		If Not String.Equals(node1.Value, node2.Value) Then 'Wert
			Return True
		End If

		If Not String.Equals(node1.Name, node2.Name) Then 'Nodename
			Return True
		End If

		If Not SameAttributes(node1.Attributes, node2.Attributes) Then 'Attribute
			Return True
		End If

		' Each child of node1 must match, recursively and in full, at least one child of node2;
		' the next loop checks the reverse direction.
		For Each node As System.Xml.XmlNode In node1.ChildNodes 'Childeknoten die nur in node1 sind
			Dim found = False
			For Each node_2 As System.Xml.XmlNode In node2.ChildNodes
				If Not IsDifferent(node, node_2) Then
					found = True
					Exit For
				End If
			Next
			If Not found Then
				Return True
			End If
		Next

		For Each node As System.Xml.XmlNode In node2.ChildNodes 'Childeknoten die nur in node2 sind
			Dim found = False
			For Each node_1 As System.Xml.XmlNode In node1.ChildNodes
				If Not IsDifferent(node_1, node) Then
					found = True
					Exit For
				End If
			Next
			If Not found Then
				Return True
			End If
		Next

		'Nichts andere gefunden
		Return False
	End Function

	''' <summary>
	''' Compares name and value pairs regardless of order. Two missing collections, as on text
	''' nodes, count as the same; only one missing counts as different.
	''' </summary>
	Private Shared Function SameAttributes(ByVal attr1 As System.Xml.XmlAttributeCollection, ByVal attr2 As System.Xml.XmlAttributeCollection) As Boolean
		If attr1 Is Nothing AndAlso attr2 Is Nothing Then
			Return True
		End If
		If attr1 Is Nothing Or attr2 Is Nothing Then
			Return False
		End If
		Dim found As Boolean
		For Each attr As System.Xml.XmlAttribute In attr1 'Attributek die nur in attr1 sind
			found = False
			For Each attr_2 As System.Xml.XmlAttribute In attr2
				If String.Equals(attr.Name, attr_2.Name) AndAlso String.Equals(attr.Value, attr_2.Value) Then
					found = True
					Exit For
				End If
			Next
			If Not found Then
				Return False
			End If
		Next

		For Each attr As System.Xml.XmlAttribute In attr2 'Attributk die nur in attr2 sind
			found = False
			For Each attr_1 As System.Xml.XmlAttribute In attr1
				If String.Equals(attr_1.Name, attr.Name) AndAlso String.Equals(attr_1.Value, attr.Value) Then
					found = True
					Exit For
				End If
			Next
			If Not found Then
				Return False
			End If
		Next

		'Nichts andere gefunden
		Return True
	End Function
#End Region

#Region "Gas"
	Public Shared Event CurrentGasChanged As EventHandler(Of GasChangedEventArgs)

#Region "saving the gases"
#End Region

	''' <summary>
	''' Selected gas row. It may be Nothing while gases exist, in which case the getter falls back
	''' to the first row.
	''' </summary>
	Private Shared LastGas As GasAnalysis.GasRow
	Public Shared Property CurrentGas As GasAnalysis.GasRow
		Get
			If CurrentAnalysis.Gas.Count = 0 Then
				Return Nothing
			End If

			' Picking the first gas here happens silently: no CurrentGasChanged is raised for this
			' implicit choice.
			If LastGas Is Nothing Then
				LastGas = CurrentAnalysis.Gas.Item(0)
			End If
			Return LastGas
		End Get
		Set(ByVal value As GasAnalysis.GasRow)
			' DataRow does not override Equals, so this is reference equality. Setting Nothing
			' when nothing is selected, or the same row again, raises no event.
			If (value Is Nothing AndAlso LastGas IsNot Nothing) OrElse (value IsNot Nothing AndAlso Not value.Equals(LastGas)) Then
				LastGas = value
				RaiseEvent CurrentGasChanged(Nothing, New GasChangedEventArgs(value))
			End If
		End Set
	End Property

#End Region

#Region "Dataviews & Binding"
	Private Shared Function CreateNewTextBoxColumn(ByVal name As String, ByVal header As String) As DataGridViewColumn
		Dim c As New DataGridViewTextBoxColumn()

		c.Name = name
		c.DataPropertyName = name
		c.HeaderText = header

		Return c
	End Function

	''' <summary>
	''' With AutoGenerateColumns off, a bound grid shows only these five columns; each
	''' DataPropertyName is the Gas column of the same name.
	''' </summary>
	Public Shared Sub InitGasTableColumns(ByVal grid As DataGridView)
		grid.Columns.Clear()
		grid.AutoGenerateColumns = False
		grid.Columns.Add(CreateNewTextBoxColumn("AnalysisID", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid1ColumnAnalysisID")))
		grid.Columns.Add(CreateNewTextBoxColumn("Name", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid1ColumnGasName")))
		grid.Columns.Add(CreateNewTextBoxColumn("SamplingPoint", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid1ColumnSamplingPoint")))
		grid.Columns.Add(CreateNewTextBoxColumn("SamplingTime", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid1ColumnSamplingDate")))
		grid.Columns.Add(CreateNewTextBoxColumn("AnalysedBy", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid1ColumnAnalysedBy")))
	End Sub

#Region "Table"

#Region "Components"
	Private Shared Sub AddTranslatedColumn(ByVal table As DataTable, ByVal columnName As String, ByVal displayName As String, ByVal type As Type)
		Dim c As New DataColumn(columnName, type)
		c.Caption = displayName
		table.Columns.Add(c)
	End Sub
	''' <summary>
	''' The default hides components whose value is empty or not above zero.
	''' </summary>
	Public Shared Function GetTranlatedComponentsTable(ByVal gas As GasAnalysis.GasRow) As DataTable
		Return GetTranlatedComponentsTable(gas, True)
	End Function
	Public Shared Function GetTranlatedComponentsTable(ByVal gas As GasAnalysis.GasRow, ByVal skipZeroComponents As Boolean) As DataTable
		Dim table As New DataTable("Components for " & gas.Name)
		AddTranslatedColumn(table, "ID", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnID"), GetType(Integer))
		AddTranslatedColumn(table, "Component", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnGasComp"), GetType(String))
		AddTranslatedColumn(table, "Symbol", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnSymbol"), GetType(String))
		AddTranslatedColumn(table, "Mole", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnMole"), GetType(Double))
		AddTranslatedColumn(table, "Vol", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnVol"), GetType(Double))
		AddTranslatedColumn(table, "mg/m3", ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnMgProM3"), GetType(Double))


		Dim comp As GasAnalysis.ComponentsRow
		' When the gas has no components row, a detached row is built only to be read and is not
		' added to the Components table; ConvertToGAN and UpdateFromGAN add theirs.
		If gas.GetComponentsRows().Length > 0 Then
			comp = gas.GetComponentsRows()(0)
		Else
			comp = CurrentAnalysis.Components.NewComponentsRow()
			comp.Gas_Id = gas.Gas_Id
		End If

		'Add a row for each one – in ascending order:
		Dim i As Integer = 0
		' i counts only underscore columns. For example, with columns Gas_Id, _CH4, _N2, the _N2
		' row gets ID 2, translation key 2 and symbol "N2".
		For Each column As DataColumn In CurrentAnalysis.Components.Columns
			If column.ColumnName.StartsWith("_", StringComparison.Ordinal) Then
				i += 1

				Dim d As Double = 0
				Dim o = comp(column.ColumnName)
				If Not DBNull.Value.Equals(o) Then
					d = CDbl(o)
				End If
				' When skipping, negative values are dropped as well as zero and empty ones.
				If Not skipZeroComponents OrElse d > 0 Then
					Dim myRow As DataRow = table.NewRow()
					myRow("ID") = i
					myRow("Component") = ClsMultiLanguage.getItemNameFor(i)
					myRow("Symbol") = column.ColumnName.Substring(1)
					' Mole takes the raw cell, so with skipping off an empty component stays
					' DBNull here. Vol and mg/m3 are filled with zero.
					myRow("Mole") = comp(column.ColumnName)
					myRow("Vol") = 0D
					myRow("mg/m3") = 0D

					table.Rows.Add(myRow)
				End If
			End If
		Next
		Return table
	End Function
#End Region

#End Region

#End Region
	''' <summary>
	''' With a Nothing gas the GAN is returned as CreateGan made it. Otherwise a missing components
	''' row is added to the dataset, so this call can change the analysis and therefore HasChanges.
	''' </summary>
	Public Shared Function ConvertToGAN(ByVal gas As GasAnalysis.GasRow) As GasCalc.IGan
		Dim gan As GasCalc.IGan = FrmGasCalc.App.CreateGan()
		If gas IsNot Nothing Then
			Dim comp As GasAnalysis.ComponentsRow
			If gas.GetComponentsRows().Length > 0 Then
				comp = gas.GetComponentsRows()(0)
			Else
				comp = CurrentAnalysis.Components.NewComponentsRow()
				comp.Gas_Id = gas.Gas_Id
				CurrentAnalysis.Components.Rows.Add(comp)
			End If

			Dim i As Integer = 0
			For Each column As DataColumn In CurrentAnalysis.Components.Columns
				If column.ColumnName.StartsWith("_", StringComparison.Ordinal) Then
					i += 1
					Dim o = comp(column.ColumnName)
					If DBNull.Value.Equals(o) Then
						' Slots start at index 1, matching the component counter, and slot 0 is
						' never written. Empty cells become 0.
						gan.ToArray()(i) = 0
					Else
						gan.ToArray()(i) = CDbl(o)
					End If
				End If
			Next
		End If
		Return gan
	End Function

	''' <summary>
	''' Sums every underscore column of the first components row, treating empty cells as 0. A gas
	''' without components sums to 0.
	''' </summary>
	Public Shared Function CalculateSum(ByVal gas As GasAnalysis.GasRow) As Double
		If gas.GetComponentsRows().Length = 0 Then
			Return 0
		End If
		Dim result As Double = 0
		For Each column As DataColumn In CurrentAnalysis.Components.Columns
			If column.ColumnName.StartsWith("_", StringComparison.Ordinal) Then
				Dim o = gas.GetComponentsRows()(0)(column.ColumnName)
				If Not DBNull.Value.Equals(o) Then
					result += CDbl(o)
				End If
			End If
		Next

		Return result
	End Function
	''' <summary>
	''' Reverses ConvertToGAN, but a zero slot is stored as DBNull. A component saved as 0 therefore
	''' comes back as empty after a round trip; the readers above treat both as 0.
	''' </summary>
	Public Shared Sub UpdateFromGAN(ByVal gas As GasAnalysis.GasRow, ByVal gan As GasCalc.IGan)

		Dim comp As GasAnalysis.ComponentsRow
		If gas.GetComponentsRows().Length > 0 Then
			comp = gas.GetComponentsRows()(0)
		Else
			comp = CurrentAnalysis.Components.NewComponentsRow()
			comp.Gas_Id = gas.Gas_Id
			CurrentAnalysis.Components.Rows.Add(comp)
		End If

		Dim i As Integer = 0
		For Each column As DataColumn In CurrentAnalysis.Components.Columns
			If column.ColumnName.StartsWith("_", StringComparison.Ordinal) Then
				i += 1
				If gan.ToArray()(i) = 0 Then
					comp(column.ColumnName) = DBNull.Value
				Else
					comp(column.ColumnName) = gan.ToArray()(i)
				End If
			End If
		Next
	End Sub

	Public Shared Sub RemoveGas()
		RemoveGas(CurrentGas)
	End Sub

	Public Shared Sub RemoveGas(ByVal gas As GasAnalysis.GasRow)
		If gas IsNot Nothing Then
			RemoveGas(gas.Gas_Id())
		End If
	End Sub
	''' <summary>
	''' Finds the row by linear search. If it is the selected gas, the selection is cleared first so
	''' CurrentGasChanged fires with Nothing.
	''' </summary>
	Public Shared Sub RemoveGas(ByVal gasId As Integer)
		Dim row As GasAnalysis.GasRow = Nothing
		For Each gas As GasAnalysis.GasRow In CurrentAnalysis.Gas
			If gas.Gas_Id = gasId Then
				row = gas
				Exit For
			End If
		Next

		If row IsNot Nothing Then
			If row Is LastGas Then CurrentGas = Nothing
			row.Delete()
			' AcceptChanges commits the deletion and every other pending edit in the whole
			' analysis. HasChanges compares XML, not row states, so it is unaffected.
			CurrentAnalysis.AcceptChanges()
		End If
	End Sub
	''' <summary>
	''' Copies the five descriptive fields and the component values, but not Gas_Id. Column names
	''' come from CurrentAnalysis, and values are written by name into the destination row.
	''' </summary>
	Public Shared Sub CopyGas(ByVal src As GasAnalysis.GasRow, ByVal dst As GasAnalysis.GasRow)
		dst.AnalysedBy = src.AnalysedBy
		dst.AnalysisID = src.AnalysisID
		dst.Name = src.Name
		dst.SamplingPoint = src.SamplingPoint
		dst.SamplingTime = src.SamplingTime

		If src.GetComponentsRows.Length > 0 Then
			Dim c As GasAnalysis.ComponentsRow
			If dst.GetComponentsRows.Length > 0 Then
				c = dst.GetComponentsRows()(0)
			Else
				' A missing components row on the destination is created in the destination's own
				' dataset, which must be a GasAnalysis; otherwise ArgumentException is thrown.
				Dim dataSet = dst.Table.DataSet
				If dataSet Is Nothing Then
					Throw New ArgumentException("Destination-Gas is not in a valied DataSet", "dst")
				End If
				If Not TypeOf dataSet Is GasAnalysis Then
					Throw New ArgumentException("Destination-Gas is not in a valied DataSet", "dst")
				End If
				Dim a As GasAnalysis = DirectCast(dataSet, GasAnalysis)
				c = a.Components.NewComponentsRow()
				c.Gas_Id = dst.Gas_Id
				a.Components.Rows.Add(c)
			End If

			For Each column As DataColumn In CurrentAnalysis.Components.Columns
				If column.ColumnName.StartsWith("_", StringComparison.Ordinal) Then
					c(column.ColumnName) = src.GetComponentsRows()(0)(column.ColumnName)
				End If
			Next
		ElseIf dst.GetComponentsRows.Length > 0 Then
			dst.GetComponentsRows()(0).Delete()
		End If
	End Sub

#Region "Testing"
	''' <summary>
	''' Returns True when no gas uses the id, meaning it is free for a new gas.
	''' </summary>
	Public Shared Function IsGasIDValid(ByVal id As Integer) As Boolean
		For Each gas As GasAnalysis.GasRow In CurrentAnalysis.Gas
			If gas.Gas_Id = id Then
				Return False
			End If
		Next
		Return True
	End Function

	Public Shared Function ConvertGasToString(ByVal gas As GasAnalysis.GasRow) As String
		If gas Is Nothing Then
			Return "Nothing"
		End If
		Dim b As New System.Text.StringBuilder()
		b.Append("ID: ")
		b.AppendLine(gas.Gas_Id)
		b.Append("Name: ")
		b.AppendLine(gas.Name)
		b.Append("SamplingPoint: ")
		' Reading through the name indexer and calling ToString prints an empty value as an empty
		' string; a typed-dataset property would throw StrongTypingException on DBNull.
		b.AppendLine(gas("SamplingPoint").ToString())
		b.Append("SamplingTime: ")
		b.AppendLine(gas("SamplingTime").ToString())
		b.Append("AnalysisID: ")
		b.AppendLine(gas("AnalysisID").ToString())
		b.Append("AnalysedBy: ")
		b.AppendLine(gas("AnalysedBy").ToString())
		b.AppendLine("Components: ")

		' Only non-empty components are listed, one per line, indented by four spaces.
		If gas.GetComponentsRows.Length > 0 Then
			For Each column As DataColumn In CurrentAnalysis.Components.Columns
				If column.ColumnName.StartsWith("_", StringComparison.Ordinal) Then
					Dim o = gas.GetComponentsRows()(0)(column.ColumnName)
					If Not DBNull.Value.Equals(o) Then
						b.Append("    ")
						b.Append(column.ColumnName.Substring(1))
						b.Append(": ")
						b.AppendLine(gas.GetComponentsRows()(0)(column.ColumnName))
					End If
				End If
			Next
		End If
		Return b.ToString()
	End Function

	''' <summary>
	''' Both names are emptied before Clear, so the CurrentAnalysis read sees equal names and does
	''' not reload. The existing dataset is emptied in place, so no CurrentAnalysisChanged is
	''' raised, and HasChanges then treats the data as never saved.
	''' </summary>
	Public Shared Sub ClearAnalysisAndFileName()
		LastLoadedFile = ""
		ClsSettings.CurrentOpenFileName = ""
		CurrentAnalysis.Clear()
		' reset olso CurrentGas
		CurrentGas = Nothing
	End Sub
#End Region


	''' <summary>
	''' The first entry is empty, so the first real symbol sits at index 1, the same start as the
	''' component counters above.
	''' </summary>
	Public Shared Symbols As String() = _
	{"", "CH4", "N2", "CO2", "C2H6", "C3H8", "n-C4H10", "i-C4H10", "n-C5H12", "i-C5H12", _
	 "n-C6H14", "n-C7H16", "n-C8H18", "n-C9H20", "n-C10H22", "He", "Ar", "H2", _
	 "O2", "CO", "H2O", "H2S", "neo-C5H12", "i-C6H14", "3-C6H14", _
	 "2,2-C6H14", "2,3-C6H14", "C2H4", "C3H6", "1-C4H8", "cis-2-C4H8", _
	 "tra-2-C4H8", "i-C4H8", "1-C5H10", "C3H4", "1,2-C4H6", "1,3-C4H6", "C2H2", "C5H10", _
	 "5-C6H12", "C7H14", "c-C6H12", "6-C7H14", "C8H16", "C6H6", "C7H8", "C8H10", "o-C8H10", _
	 "CH3(OH)", "CH3SH", "NH3", "HCN", "COS", "CS2", "Ne", "SO2", "N2O", "Kr", "Xe"}


	Public Sub New()
	End Sub
End Class
''' <summary>
''' Carries the newly selected gas row, which is Nothing when the selection was cleared.
''' </summary>
Public Class GasChangedEventArgs
	Inherits EventArgs

	Private ReadOnly pGas As GasAnalysis.GasRow

	Public Sub New(ByVal gas As GasAnalysis.GasRow)
		Me.pGas = gas
	End Sub

	Public ReadOnly Property NewGas As GasAnalysis.GasRow
		Get
			Return pGas
		End Get
	End Property
End Class
''' <summary>
''' Carries the dataset that ReLoadFile has just created and tried to read.
''' </summary>
Public Class AnalysisChangedEventArgs
	Inherits EventArgs

	Private ReadOnly pAnalysis As GasAnalysis

	Public Sub New(ByVal analysis As GasAnalysis)
		Me.pAnalysis = analysis
	End Sub

	Public ReadOnly Property NewAnalysis As GasAnalysis
		Get
			Return pAnalysis
		End Get
	End Property
End Class
