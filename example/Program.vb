' A host form for ctrDate: the control sits inside a GroupBox, so a double-click on its box shows
' the picker lifted onto the form, and the text box beside it is somewhere to move the focus to.
Module Program
    Sub Main()
        Dim frmHost As New Form With {.Text = "ctrDate example", .ClientSize = New Drawing.Size(320, 300)}
        Dim grpDate As New GroupBox With {.Text = "Date", .Location = New Drawing.Point(20, 20), .Size = New Drawing.Size(130, 50)}
        grpDate.Controls.Add(New ctrlDate.ctrDate With {.Location = New Drawing.Point(10, 20)})
        frmHost.Controls.Add(grpDate)
        frmHost.Controls.Add(New TextBox With {.Location = New Drawing.Point(170, 38)})
        Application.Run(frmHost)
    End Sub
End Module
