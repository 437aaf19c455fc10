''' <summary>
''' On load, the form walks the entries held by the shared gFileType object and builds one read-only
''' GroupBox per entry inside FlowLayoutPanel1, so the entries appear stacked in index order.
''' mLayoutGroupBox builds each group from parallel arrays of control names, label texts and pixel
''' coordinates, fills the text boxes from the entry's fields, and adds the group to the panel only
''' once it is complete. Errors are reported in a message box titled with the form's caption rather
''' than thrown. The close button simply closes the form.
''' </summary>
Public Class frmListCsv

    Private Sub frmListCsv_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim TypeCount As Integer
        Dim i As Integer

        ' The count is read once before the loop; when it is zero the loop body never runs and the
        ' panel stays empty.
        TypeCount = gFileType.TypeCount
        Try
            ' The index passed on is one-based, so entry 0 produces a group named "1" with
            ' children such as "lblType1" and "Type1", keeping control names unique across groups.
            For i = 0 To TypeCount - 1
                '動的にGroupBoxの配置
                Call mLayoutGroupBox(i + 1, gFileType.TypeInfo(i))
            Next
        Catch ex As Exception
            ' This catch sees failures raised in this method, such as reading gFileType.
            ' mLayoutGroupBox handles its own errors, so a failure inside it does not stop the
            ' loop.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub mLayoutGroupBox(ByVal inIndex As Integer, ByVal inData As clsFileType.tTypeInfomation)
        ' lblTexts, lblNames, lblLeft and lblTop are parallel arrays: the same index describes one
        ' label's caption, name prefix and position. The loop below reads indices 0 through 9.
        Dim lblTexts As String() = _
            New String() {"タイプ名", "ファイル名書式", "日時書式", "ポイントID", "行目", "日時データ", _
            "列目", "収集データ開始", "行", "列"}
        Dim lblNames As String() = New String() {"lblType", "lblFormat", "lblDateFormat", _
                                                "lblPointID", "lblGyou", "lblRowHeader", _
                                                "lblRetsu", "lblDataRow", "lblDataCol", "lblRow", _
                                                "lblCol"}
        ' Coordinates are relative to the group box and place the labels in three rows at tops 14,
        ' 40 and 66.
        Dim lblLeft As Integer() = New Integer() {6, 22, 315, 22, 129, 172, 282, 337, 473, 542}
        Dim lblTop As Integer() = New Integer() {14, 40, 40, 66, 66, 66, 66, 66, 66, 66}

        ' The text box arrays are parallel, indices 0 through 6. Each index is paired below with
        ' one field of inData.
        Dim tBoxNames As String() = New String() {"Type", "FileFormat", "DateFormat", "PointID", "RowHeader", "DataRow", "DataCol"}
        Dim tBoxLefts As Integer() = New Integer() {55, 103, 375, 80, 233, 424, 493}
        Dim tBoxTops As Integer() = New Integer() {11, 37, 37, 62, 63, 63, 63}
        Dim tBoxSizeWdth As Integer() = New Integer() {224, 176, 176, 46, 46, 46, 46}
        Dim tBoxSizeHeight As Integer() = New Integer() {19, 19, 19, 19, 19, 19, 19}


        Dim aGroupBox As GroupBox
        Dim aLabel As Label, aTextBox As TextBox
        Dim i As Integer

        Try
            '****************************************************************
            '*** GrupbBoxの配置
            aGroupBox = New GroupBox
            ' The group's name is only the index digits, for example "3".
            aGroupBox.Name = "" & CType(inIndex, String)
            ' The fixed size of 568 by 87 must hold the rightmost label at left 542 and the third
            ' row at top 66.
            aGroupBox.Size = New System.Drawing.Size(568, 87)

            'ラベル配置

            For i = 0 To 9
                aLabel = New Label
                aLabel.Name = lblNames(i) & CType(inIndex, String)
                aLabel.AutoSize = True
                aLabel.Text = lblTexts(i)
                '**** Labelの座標
                aLabel.Location = New System.Drawing.Point(lblLeft(i), lblTop(i))
                aGroupBox.Controls.Add(aLabel)
            Next
            'テキストボックス配置
            i = 0

            ' The seven text boxes are built one at a time because each shows a different field. i
            ' picks the matching slot in the layout arrays.
            aTextBox = New TextBox
            aTextBox.Name = tBoxNames(i) & CType(inIndex, String)
            aTextBox.Location = New System.Drawing.Point(tBoxLefts(i), tBoxTops(i))
            aTextBox.Size = New System.Drawing.Size(tBoxSizeWdth(i), tBoxSizeHeight(i))
            aTextBox.Text = inData.TypeName
            aTextBox.ReadOnly = True
            aGroupBox.Controls.Add(aTextBox)

            i = 1
            aTextBox = New TextBox
            aTextBox.Name = tBoxNames(i) & CType(inIndex, String)
            aTextBox.Location = New System.Drawing.Point(tBoxLefts(i), tBoxTops(i))
            aTextBox.Size = New System.Drawing.Size(tBoxSizeWdth(i), tBoxSizeHeight(i))
            aTextBox.Text = inData.NameFormat
            aTextBox.ReadOnly = True
            aGroupBox.Controls.Add(aTextBox)

            i = 2
            aTextBox = New TextBox
            aTextBox.Name = tBoxNames(i) & CType(inIndex, String)
            aTextBox.Location = New System.Drawing.Point(tBoxLefts(i), tBoxTops(i))
            aTextBox.Size = New System.Drawing.Size(tBoxSizeWdth(i), tBoxSizeHeight(i))
            aTextBox.Text = inData.DateFormat
            aTextBox.ReadOnly = True
            aGroupBox.Controls.Add(aTextBox)

            i = 3
            aTextBox = New TextBox
            aTextBox.Name = tBoxNames(i) & CType(inIndex, String)
            aTextBox.Location = New System.Drawing.Point(tBoxLefts(i), tBoxTops(i))
            aTextBox.Size = New System.Drawing.Size(tBoxSizeWdth(i), tBoxSizeHeight(i))
            ' Numeric fields are right-aligned and converted with CStr before display.
            aTextBox.TextAlign = HorizontalAlignment.Right
            aTextBox.Text = CStr(inData.IDRow)
            aTextBox.ReadOnly = True
            aGroupBox.Controls.Add(aTextBox)

            i = 4
            aTextBox = New TextBox
            aTextBox.Name = tBoxNames(i) & CType(inIndex, String)
            aTextBox.Location = New System.Drawing.Point(tBoxLefts(i), tBoxTops(i))
            aTextBox.Size = New System.Drawing.Size(tBoxSizeWdth(i), tBoxSizeHeight(i))
            aTextBox.TextAlign = HorizontalAlignment.Right
            ' Slot 4, named "RowHeader", displays DateCol.
            aTextBox.Text = CStr(inData.DateCol)
            aTextBox.ReadOnly = True
            aGroupBox.Controls.Add(aTextBox)

            i = 5
            aTextBox = New TextBox
            aTextBox.Name = tBoxNames(i) & CType(inIndex, String)
            aTextBox.Location = New System.Drawing.Point(tBoxLefts(i), tBoxTops(i))
            aTextBox.Size = New System.Drawing.Size(tBoxSizeWdth(i), tBoxSizeHeight(i))
            aTextBox.TextAlign = HorizontalAlignment.Right
            aTextBox.Text = CStr(inData.DataRow)
            aTextBox.ReadOnly = True
            aGroupBox.Controls.Add(aTextBox)

            i = 6
            aTextBox = New TextBox
            aTextBox.Name = tBoxNames(i) & CType(inIndex, String)
            aTextBox.Location = New System.Drawing.Point(tBoxLefts(i), tBoxTops(i))
            aTextBox.Size = New System.Drawing.Size(tBoxSizeWdth(i), tBoxSizeHeight(i))
            aTextBox.TextAlign = HorizontalAlignment.Right
            aTextBox.Text = CStr(inData.DataCol)
            aTextBox.ReadOnly = True
            aGroupBox.Controls.Add(aTextBox)
            i = i + 1

            ' The group joins the panel only after all of its children are added. If any step
            ' above throws, the catch shows the message, this entry gets no group, and Load
            ' continues with the next entry.
            FlowLayoutPanel1.Controls.Add(aGroupBox)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
