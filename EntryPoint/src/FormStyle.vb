''' <summary>
''' Restyles each label in a control collection, recursing into group boxes, and adds a dark grey
''' shadow label behind each one.
''' </summary>
Public Class FormStyle
    Private colorText As Color = Color.Yellow
    Private colorTextBk As Color = Color.Teal
    Private labelFont As New System.Drawing.Font("Microsoft Sans Serif", 9.75!, _
                                                 System.Drawing.FontStyle.Regular, _
                                                 System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    Public Sub labelLoadStyle(ByRef components As Control.ControlCollection)
        If components Is Nothing Then Return
        ' The upper bound is fixed at loop start, so appended shadows are skipped and existing
        ' indices stay valid.
        For i1 As Integer = 0 To components.Count - 1
            Dim b As ComponentModel.IComponent = components(i1)
            If TypeOf (b) Is Label Then
                Dim lbl As Label = b
                lbl.ForeColor = colorText
                lbl.BackColor = colorTextBk
                lbl.Font = labelFont

                Dim lblimage As New Label
                lblimage.BackColor = System.Drawing.Color.FromArgb(CType(64, Byte), CType(64, Byte), CType(64, Byte))
                ' The label at index 2 gets "shadow2"; nested group boxes restart at 0.
                lblimage.Name = "shadow" & CStr(i1)
                lblimage.Anchor = lbl.Anchor
                lblimage.Size = lbl.Size
                lblimage.Location = lbl.Location

                components.Add(lblimage)

                ' Moving the label from (10,20) to (7,17) leaves the shadow showing at its lower
                ' right.
                Dim pLocation As Point = lbl.Location
                pLocation.X -= 3
                pLocation.Y -= 3
                lbl.Location = pLocation

            ElseIf TypeOf (b) Is GroupBox Then
                labelLoadStyle(CType(b, GroupBox).Controls)
            End If

        Next

    End Sub


End Class
