''' <summary>
''' The start: DMSConverter.exe points.txt table_path. Each line of points.txt holds an ID, then the
''' latitude and the longitude in degrees, minutes and seconds, separated by spaces.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim MI As New MI_Class
        Dim Label As New LabelEffects
        MI.CreateMI()
        MI.CreateNewMap(IO.Path.GetFileNameWithoutExtension(args(1)), IO.Path.ChangeExtension(args(1), Nothing))
        For Each sLine As String In IO.File.ReadAllLines(args(0))
            Dim p() As String = sLine.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            MI.CreatePoint(p(0), p(1), p(2), p(3), p(4), p(5), p(6), Replace:=True)
        Next
        With Label
            .LabelDuplicate = "Duplicates Off"
            .LabelOverlap = "Overlap Off"
            .LabelVisible = "Visibility On"
            .LabelPosition = "Position Right"
            .LabelOffset = "Offset 2"
            .LabelLineStyle = "Line None"
            .LabelFontName = "Arial"
            .LabelFontSize = 8
            .LabelFontEffect_Bold = LabelEffects.MI_Font_Effect.Bold
        End With
        MI.DO_Command(Label.ApplyLabelStyle(1))
    End Sub
End Module
