' Shows a text box with a heading that edits one CalculationArgument in display units. The
' constructor builds the heading from name, symbol and DisplayUnit and fills the box from
' DisplayValue. KeyPress rejects keys that would leave text that is neither a number nor the start
' of one. Enter, losing focus and Validating all commit through UpdateArgumentValueIfRequired,
' which writes DisplayValue and turns the box red when the text does not parse. _CurrentValue is
' shared scratch space that both key filtering and the commit overwrite through TryParse.
Imports System.ComponentModel
Public Class NumericInputControl
    Private _Argument As CalculationArgument
    Private _CurrentValue As Double

    Public Sub New(ByVal argument As CalculationArgument)
        If argument Is Nothing Then
            ' The check comes before InitializeComponent, so no control is built without an
            ' argument.
            Throw New ArgumentNullException("argument")
        End If
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _Argument = argument
        lblHeading.Text = _Argument.Name
        If Not String.IsNullOrEmpty(_Argument.Symbol) Then
            lblHeading.Text &= " " & _Argument.Symbol
        End If
        If Not String.IsNullOrEmpty(_Argument.DisplayUnit) Then
            ' Code point 160 is a no-break space, which keeps the bracketed unit on the same line
            ' as the symbol, as in "Temperature T [°C]".
            lblHeading.Text &= Char.ConvertFromUtf32(160) & "[" & _Argument.DisplayUnit & "]"
        End If
        ' If the display value is not numeric the box stays empty and _CurrentValue stays 0.
        If IsNumeric(_Argument.DisplayValue) Then
            _CurrentValue = _Argument.DisplayValue
            txtInput.Text = _CurrentValue.ToString(Globalization.CultureInfo.CurrentUICulture)
        End If
    End Sub
    Private Sub txtInput_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress
        ' Control characters such as backspace always pass unchecked.
        If Char.IsControl(e.KeyChar) = False Then
            ' The text that the key makes in place of the selection is tested; a "0" after it
            ' lets the start of a number such as "-" or "1e" through.
            Dim newText As String = txtInput.Text.Remove(txtInput.SelectionStart, txtInput.SelectionLength).Insert(txtInput.SelectionStart, e.KeyChar)
            ' NumberStyles.Any also admits signs, exponents, thousands separators and currency
            ' symbols of the UI culture; a failed parse leaves _CurrentValue at 0, which is
            ' harmless because the commit parses again.
            If Double.TryParse(newText, System.Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentUICulture, _CurrentValue) OrElse Double.TryParse(newText & "0", System.Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentUICulture, _CurrentValue) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub txtInput_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyUp
        ' Either key code commits the text.
        If e.KeyCode = System.Windows.Forms.Keys.Enter OrElse e.KeyCode = System.Windows.Forms.Keys.Return Then
            UpdateArgumentValueIfRequired()
        End If
    End Sub
    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus
        UpdateArgumentValueIfRequired()
    End Sub
    Private Sub UpdateArgumentValueIfRequired()
        If Double.TryParse(txtInput.Text, System.Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentUICulture, _CurrentValue) = True Then
            ' Comparing with the current display value avoids rewriting Value, and raising
            ' ValueChanged, when text such as "25.0" still means the stored 25.
            If _CurrentValue <> _Argument.DisplayValue Then
                _Argument.DisplayValue = _CurrentValue
            End If
            txtInput.BackColor = SystemColors.Window
        Else
            ' The red background marks bad text and is the state that Validating reads.
            txtInput.BackColor = Color.Red
        End If
    End Sub

    Public Overrides Function GetPreferredSize(ByVal proposedSize As System.Drawing.Size) As System.Drawing.Size
        Dim measureSize = proposedSize
        ' The label is measured at the width left after its own margins, and only its height is
        ' used, so a long heading wraps instead of widening the control.
        If measureSize.Width >= lblHeading.Margin.Horizontal Then
            measureSize = New Size(measureSize.Width - lblHeading.Margin.Horizontal, measureSize.Height)
        End If
        Dim lblSize As SizeF = lblHeading.GetPreferredSize(measureSize)
        Dim txtInputSize = txtInput.GetPreferredSize(proposedSize)
        ' Width is the text box plus its margins or the label's minimum width plus margins,
        ' whichever is larger; height stacks the label and the box with both vertical margins.
        Dim preferedWidth = Math.Max(txtInputSize.Width + txtInput.Margin.Horizontal, lblHeading.Margin.Horizontal + lblHeading.MinimumSize.Width)
        Dim preferedHeight = CInt(lblSize.Height + lblHeading.Margin.Vertical + txtInputSize.Height + txtInput.Margin.Vertical)
        Return New Size(preferedWidth, preferedHeight)
    End Function

    Private Sub txtInput_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtInput.Validating
        ' Validating refreshes and then relies on the red background set above, so focus stays in
        ' the box until the text parses.
        UpdateArgumentValueIfRequired()
        e.Cancel = (txtInput.BackColor = Color.Red)
    End Sub
End Class
