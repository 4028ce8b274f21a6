''' <summary>
''' Shows the inputs of a GroupedInputArgument in one GroupBox, one child control per input; an
''' input may itself be grouped.
''' </summary>
Public Class GroupedInputControl

    Private _Argument As GroupedInputArgument

    Public Sub New(argument As GroupedInputArgument)

        ' This call is required by the designer.
        InitializeComponent()

        _Argument = argument
        GroupBox1.Text = _Argument.Name
        ClearControls()
        AddControls()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ClearControls()

        For Each c As Control In GroupBox1.Controls
            c.Dispose()
        Next

        GroupBox1.Controls.Clear()
    End Sub

    Private Sub AddControls()
        ' Controls docked Top stack in reverse order of addition, so adding from last to first
        ' puts Inputs(0) at the top.
        For i As Integer = _Argument.Inputs.Length - 1 To 0 Step -1
            Dim c As Control = CalculationControl.GetControlForArgument(_Argument.Inputs(i))
            c.Dock = DockStyle.Top
            c.AutoSize = True
            GroupBox1.Controls.Add(c)
        Next
    End Sub

    ''' <summary>
    ''' Height is title height plus vertical padding plus the stacked child heights, e.g. 13 + 6 +
    ''' 40 + 60 = 119; width is the larger of title width and widest child, each plus horizontal
    ''' padding.
    ''' </summary>
    Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
        ' overridden because the default implementation of GroupboBox does not match
        ' the calculation for grouped controls          

        Dim stringSize As SizeF
        Using g As Graphics = CreateGraphics(), sf As New StringFormat()
            stringSize = g.MeasureString(GroupBox1.Text, GroupBox1.Font, proposedSize, sf)
        End Using

        ' Calculate space the control itself uses
        ' The title text, or the contained child controls, may be wider
        Dim paddingExtraWidth, paddingExtraHeight As Integer
        paddingExtraWidth = GroupBox1.Padding.Horizontal()
        paddingExtraHeight = GroupBox1.Padding.Vertical()

        Dim minWidth As Integer = stringSize.Width + paddingExtraWidth
        Dim minHeight As Integer = stringSize.Height + paddingExtraHeight

        ' Calculate space taken up by borders, padding, title text
        ' so we know how much room is available for the child controls
        Dim sizeForChildControls As Size
        ' Children are measured against the proposed size minus padding, clamped at zero so a
        ' small proposal never gives a negative size.
        sizeForChildControls = New Size(proposedSize.Width - paddingExtraWidth, proposedSize.Height - paddingExtraHeight)
        If sizeForChildControls.Height < 0 Then sizeForChildControls.Height = 0
        If sizeForChildControls.Width < 0 Then sizeForChildControls.Width = 0

        ' iterate through child controls        
        Dim c As Control
        Dim totalHeight As Integer = 0
        Dim maxChildWidth As Integer = 0


        For Each c In GroupBox1.Controls
            ' get size of each control
            Dim preferredSizeOfChildControl As Size = c.GetPreferredSize(sizeForChildControls)
            ' add total size of the controls
            totalHeight += preferredSizeOfChildControl.Height
            ' get maximal width of the controls
            maxChildWidth = Math.Max(maxChildWidth, preferredSizeOfChildControl.Width)
        Next

        ' width is maximum of (title text, child control width)            
        Dim finalWidth As Integer = Math.Max(minWidth, maxChildWidth + paddingExtraWidth)

        ' height is all child control heights + padding + title text height
        Dim finalHeight As Integer = totalHeight + paddingExtraHeight + stringSize.Height

        Return New Size(finalWidth, finalHeight)
    End Function

    Private Sub GroupedInputControl_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ClearControls()
    End Sub
End Class
