''' <summary>
''' Shows a RadioButtonInputArgument as a group box of radio buttons, one for each entry of
''' FormatedValues, with the entry's key in Tag and its text as caption. Each button is inserted at
''' the front of _RadioButtons, with its handler inserted at the same place in _Handlers, so the two
''' lists stay in step. The button whose Tag equals Value starts checked. Checking a button clears
''' the others and writes its Tag to Value. The preferred size is the caption or the layout panel,
''' whichever is wider, plus padding. On Disposed, each handler is detached by index and each button
''' is disposed.
''' </summary>
Public Class RadioButtonInputControl
    Private _RadioButtons As New List(Of RadioButton)
    Private _Argument As RadioButtonInputArgument
    Private _Handlers As New List(Of EventHandler)

    Public Sub New(ByVal argument As RadioButtonInputArgument)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me._Argument = argument
        For Each formatedValue As KeyValuePair(Of Object, String) In argument.FormatedValues
            Dim rb As New RadioButton()
            rb.Text = formatedValue.Value
            rb.Tag = formatedValue.Key
            Dim h As New EventHandler(AddressOf BtnCheckChanged)
            AddHandler rb.CheckedChanged, h
            _RadioButtons.Insert(0, rb)
            _Handlers.Insert(0, h)
        Next
        For Each rb As RadioButton In _RadioButtons
            rb.Dock = DockStyle.Top
            If rb.Tag = _Argument.Value Then
                rb.Checked = True
            End If
            panelRadioButtons.Controls.Add(rb)
        Next
        GroupBox1.Text = argument.Name
        lblDescription.Text = argument.Description
    End Sub

    Public Overrides Function GetPreferredSize(ByVal proposedSize As System.Drawing.Size) As System.Drawing.Size
        Dim textSize As System.Drawing.SizeF
        Using g = Me.CreateGraphics(), sf As New StringFormat()
            textSize = g.MeasureString(GroupBox1.Text, GroupBox1.Font, proposedSize, sf)
        End Using
        Dim horizontalMargin = GroupBox1.Padding.Horizontal
        Dim vetricalMargin = GroupBox1.Padding.Vertical
        Dim preferedWidth = CInt(textSize.Width + horizontalMargin)
        Dim preferedHeight = CInt(textSize.Height + vetricalMargin)
        'Subtract the margins from the Size before calling GetPreferredSize
        Dim SizeWithoutMargins = New Size(proposedSize.Width - horizontalMargin, proposedSize.Height - vetricalMargin)
        If SizeWithoutMargins.Height < 0 Then SizeWithoutMargins.Height = 0
        If SizeWithoutMargins.Width < 0 Then SizeWithoutMargins.Width = 0
        Dim PrefSize = TableLayoutPanel1.GetPreferredSize(SizeWithoutMargins)
        'preferedWidth can be GroupBox1.Text's width, or the TableLayoutPanel's width
        preferedWidth = Math.Max(preferedWidth, PrefSize.Width + horizontalMargin)
        'preferedHeight is the sum of the heights of each control in TableLayoutPanel (it is in a vertical arrangement) 
        'and the Margins including the GroupBox's Text
        preferedHeight = CInt(PrefSize.Height + vetricalMargin + textSize.Height)
        Return New Size(preferedWidth, preferedHeight)
    End Function

    Private Sub BtnCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim control = TryCast(sender, RadioButton)
        If control IsNot Nothing AndAlso control.Checked Then
            For Each rb As RadioButton In _RadioButtons
                If Not Object.ReferenceEquals(rb, control) Then
                    rb.Checked = False
                End If
            Next
            _Argument.Value = control.Tag
        End If
    End Sub

    Private Sub RadioButtonInputControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        For i As Integer = 0 To _RadioButtons.Count - 1
            Dim rb As RadioButton = _RadioButtons(i)
            Dim h As EventHandler = _Handlers(i)
            RemoveHandler rb.CheckedChanged, h
            rb.Dispose()
        Next
    End Sub
End Class
