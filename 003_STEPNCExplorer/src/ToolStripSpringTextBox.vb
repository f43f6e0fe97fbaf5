''' <summary>
''' A text box that stretches to fill the row width the other items leave free. The width is split
''' evenly among all spring boxes on the row.
''' </summary>
Public Class ToolStripSpringTextBox
    Inherits ToolStripTextBox
    Public Overrides Function GetPreferredSize(ByVal constrainingSize As Size) As Size
        'If we are potentially in the overflow menu, return the default size
        'also return the default size if our owner is vertical.
        If Me.IsOnOverflow OrElse Me.Owner.Orientation = Orientation.Vertical Then
            Return DefaultSize
        End If

        '================================================================================
        'Here we calculate the available space on our display row but 
        'reserve enough space for other fixed width controls, including 
        'an overflow button.

        Dim availableWidth As Integer = Me.Owner.DisplayRectangle.Width()

        ' A hidden overflow button takes up no row space.
        If Me.Owner.OverflowButton.Visible Then
            availableWidth = availableWidth - Me.Owner.OverflowButton.Width - Me.Owner.OverflowButton.Margin.Horizontal
        End If

        Dim springBoxCount As Integer = 0

        For Each item As ToolStripItem In Me.Owner.Items
            ' Items on the overflow menu take up no row space.
            If item.IsOnOverflow Then Continue For
            If TypeOf item Is ToolStripSpringTextBox Then
                springBoxCount = springBoxCount + 1
                ' Only the margin is subtracted here, because the width of a spring box is what is
                ' being computed.
                availableWidth = availableWidth - item.Margin.Horizontal
            Else
                availableWidth = availableWidth - item.Width - item.Margin.Horizontal
            End If
        Next item

        If springBoxCount > 1 Then
            ' e.g. 300 px left over with two spring boxes gives each one 150. CInt rounds the
            ' result.
            availableWidth = CInt(availableWidth / springBoxCount)
        End If


        ' The width never drops below the default, even when the row is full.
        If availableWidth < DefaultSize.Width Then
            availableWidth = DefaultSize.Width
        End If

        'get the normal preferred size
        Dim szCalculatedSize As Size = MyBase.GetPreferredSize(constrainingSize)

        'our preferred size should be our default size, but with the
        'available width we just calculated.
        szCalculatedSize.Width = availableWidth

        Return szCalculatedSize

    End Function
End Class
