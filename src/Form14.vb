''' <summary>
''' Offers a fixed list of vehicle models and copies the chosen model's row into Form1's shared
''' settings. These settings are DATAMODEL, MODELCODE, PITRANELIMIT, the Value_Min and Value_Max
''' limits and three RPM values. Other forms, such as Form13, then use them.
''' </summary>
Public Class Form14

    ''' <summary>
    ''' Each row has 13 columns: maker and model name, then the limit pairs in columns 2 to 7, then
    ''' a code string, then a flag in column 9 that is 1 only for GROM, then three RPM values. The
    ''' row order must match the ComboBox item order, because the selected index is used directly as
    ''' the row.
    ''' </summary>
    Private MODEL_DATA As Object = New Object(6, 12) _
            {{"YAMAHA", "CYGNUS-X", 2500, -2500, 24000, 0, 30, 0, "YW00", 0, 8000, 100, 10}, _
            {"YAMAHA", "MAJESTY-S", 2500, -2500, 24000, 0, 30, 0, "YW02", 0, 8000, 100, 10}, _
            {"HONDA", "PCX125", 2500, -2500, 24000, 0, 30, 0, "HW00", 0, 8000, 100, 10}, _
            {"HONDA", "GROM", 2500, -2500, 24000, 0, 30, 0, "HW01", 1, 8000, 100, 10}, _
            {"HONDA", "PCX150", 2500, -2500, 24000, 0, 30, 0, "HW02", 0, 8000, 100, 10}, _
            {"HONDA", "ZOOMER-X", 2500, -2500, 24000, 0, 30, 0, "HW04", 0, 8000, 100, 10}, _
            {"SUZUKI", "ADDRESS-V125K9L0", 2500, -2500, 24000, 0, 30, 0, "SW00", 0, 9100, 200, 100}}

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (-1 <> ComboBox1.SelectedIndex) Then
            Form1.DATAMODEL = MODEL_DATA(ComboBox1.SelectedIndex, 1)
            Form1.MODELCODE = MODEL_DATA(ComboBox1.SelectedIndex, 8)
            Form1.PITRANELIMIT = MODEL_DATA(ComboBox1.SelectedIndex, 9)

            ' Column 3 fills the minimum and column 2 the maximum for indices 0, 4, 5 and 6.
            ' Columns 5/4 fill index 1 and columns 7/6 fill index 2. Index 3 of both arrays is
            ' left unchanged.
            Form1.Value_Min(0) = MODEL_DATA(ComboBox1.SelectedIndex, 3)
            Form1.Value_Min(1) = MODEL_DATA(ComboBox1.SelectedIndex, 5)
            Form1.Value_Min(2) = MODEL_DATA(ComboBox1.SelectedIndex, 7)
            Form1.Value_Min(4) = MODEL_DATA(ComboBox1.SelectedIndex, 3)
            Form1.Value_Min(5) = MODEL_DATA(ComboBox1.SelectedIndex, 3)
            Form1.Value_Min(6) = MODEL_DATA(ComboBox1.SelectedIndex, 3)

            Form1.Value_Max(0) = MODEL_DATA(ComboBox1.SelectedIndex, 2)
            Form1.Value_Max(1) = MODEL_DATA(ComboBox1.SelectedIndex, 4)
            Form1.Value_Max(2) = MODEL_DATA(ComboBox1.SelectedIndex, 6)
            Form1.Value_Max(4) = MODEL_DATA(ComboBox1.SelectedIndex, 2)
            Form1.Value_Max(5) = MODEL_DATA(ComboBox1.SelectedIndex, 2)
            Form1.Value_Max(6) = MODEL_DATA(ComboBox1.SelectedIndex, 2)

            Form1.SUBFULLRPM = MODEL_DATA(ComboBox1.SelectedIndex, 10)
            Form1.SUBFULLRPMHIS = MODEL_DATA(ComboBox1.SelectedIndex, 11)
            Form1.REVLIMITHIS = MODEL_DATA(ComboBox1.SelectedIndex, 12)
            Me.Close()
        Else
            MessageBox.Show(My.Resources.model_not_select)
        End If

    End Sub

    Private Sub Form14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Adds one "maker model" item per row. Setting SelectedIndex to 0 inside the loop leaves
        ' the first model selected when the form opens.
        For i As Integer = 0 To MODEL_DATA.getlength(0) - 1
            ComboBox1.Items.Add(MODEL_DATA(i, 0) & " " & MODEL_DATA(i, 1))
            ComboBox1.SelectedIndex = 0
        Next
    End Sub
End Class
