Imports System.IO
Imports Fendavik._0.SharedClass
Imports Fendavik._0.TreeViewMS
Imports Fendavik._0.Mixer_Settler
Imports Fendavik._0.DistillationColumn
Imports Fendavik._0.Condenser
Imports Fendavik._0.Cooler
Imports Fendavik._0.DrumType
Imports Fendavik._0.ExtractionColumn
Imports Fendavik._0.HeatExchanger
Imports Fendavik._0.Heater
Imports Fendavik._0.Pump
Imports Fendavik._0.StorageTank
Imports Fendavik._0.ReboilerType
Imports Fendavik._0.CentrifugeType
Imports Fendavik._0.ManifoldType
Imports System.IO.File
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
Imports System.Drawing.Image
Imports Microsoft.SqlServer.Server

Partial Public Class WhatifAnalysis
    Inherits UserControl

#Region "DC Analysis"

    '****************** Graying all DCs
    Private Sub GrayColorDCs()
        ' Holds the images the picture boxes show before the reset, so they can be released once
        ' every box has its gray image. The list is filled before any box changes, so it holds
        ' only old images and none of the gray ones loaded below.
        Dim oldImages As New System.Collections.Generic.List(Of System.Drawing.Image)
        ' The range 0 to 265 is inclusive and covers both groups of numbers reset below. Keep
        ' these bounds and the test on the next line in step with the pairs of lines in this
        ' method. A box collected here but not reset would have its still-shown image disposed,
        ' and a box reset but not collected would keep its old image undisposed.
        For n As Integer = 0 To 265
            ' Only numbers in the two groups pass. For example, n = 60 passes the first test, n =
            ' 61 through 199 fail both and are skipped, and n = 200 passes the second test. That
            ' gives 61 + 66 = 127 numbers searched.
            If n <= 60 OrElse n >= 200 Then
                ' Find matches controls by their Name property, and the True argument makes it
                ' search nested containers too, so boxes inside panels are found. It returns an
                ' empty array when nothing matches, so the loop body just does not run. The reset
                ' below uses the fields instead, so each box's Name must equal its field name. If
                ' two controls anywhere in the tree share a name, both images are collected, but
                ' only the field's box gets a new one.
                For Each c As Control In Me.Controls.Find("PictureBox" & n, True)
                    ' A box with no background image adds nothing, so the disposal loop never
                    ' meets Nothing. If one Image object is shown by several boxes, it is added
                    ' once for each box.
                    If c.BackgroundImage IsNot Nothing Then oldImages.Add(c.BackgroundImage)
                Next
            End If
        Next
        ' Setting Checked to False raises CheckedChanged only for boxes that were checked. Any
        ' handler on those boxes runs during this reset, before the gray image is assigned on the
        ' next line.
        CheckBox0.Checked = False
        ' Image.FromFile throws if the file is missing or is not a valid image. Because every pair
        ' is set in sequence, a throw here stops the reset partway. Boxes before the failing line
        ' stay unchecked and gray, and the rest keep their old state. The file also stays open
        ' while the loaded Image is alive.
        PictureBox0.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        ' Each remaining pair repeats the same two steps for one number: clear the check box, then
        ' give the matching picture box the gray image. In every pair the check box and picture
        ' box carry the same number.
        CheckBox1.Checked = False
        ' Every FromFile call reads the file again and returns a separate Image object. So the 127
        ' picture boxes end up with 127 distinct gray images rather than one shared instance, and
        ' each is later disposed on its own.
        PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox2.Checked = False
        PictureBox2.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox3.Checked = False
        PictureBox3.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox4.Checked = False
        PictureBox4.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox5.Checked = False
        PictureBox5.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox6.Checked = False
        PictureBox6.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox7.Checked = False
        PictureBox7.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox8.Checked = False
        PictureBox8.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox9.Checked = False
        PictureBox9.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox10.Checked = False
        PictureBox10.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox11.Checked = False
        PictureBox11.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox12.Checked = False
        PictureBox12.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox13.Checked = False
        PictureBox13.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox14.Checked = False
        PictureBox14.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox15.Checked = False
        PictureBox15.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox16.Checked = False
        PictureBox16.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox17.Checked = False
        PictureBox17.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox18.Checked = False
        PictureBox18.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox19.Checked = False
        PictureBox19.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox20.Checked = False
        PictureBox20.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox21.Checked = False
        PictureBox21.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox22.Checked = False
        PictureBox22.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox23.Checked = False
        PictureBox23.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox24.Checked = False
        PictureBox24.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox25.Checked = False
        PictureBox25.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        ' Assigning BackgroundImage only swaps the reference held by the box. The image it showed
        ' before is not released on this line but by the loop at the end, which works from the
        ' list built at the start.
        CheckBox26.Checked = False
        PictureBox26.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox27.Checked = False
        PictureBox27.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox28.Checked = False
        PictureBox28.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox29.Checked = False
        PictureBox29.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox30.Checked = False
        PictureBox30.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        ' The check boxes are cleared one at a time. So a CheckedChanged handler that reads other
        ' boxes sees those earlier in this sequence already cleared and those later still in their
        ' old state. A handler that counts checked boxes gets a different count at each step.
        CheckBox31.Checked = False
        PictureBox31.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox32.Checked = False
        PictureBox32.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox33.Checked = False
        PictureBox33.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox34.Checked = False
        PictureBox34.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox35.Checked = False
        PictureBox35.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox36.Checked = False
        PictureBox36.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox37.Checked = False
        PictureBox37.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox38.Checked = False
        PictureBox38.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox39.Checked = False
        PictureBox39.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox40.Checked = False
        PictureBox40.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox41.Checked = False
        PictureBox41.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox42.Checked = False
        PictureBox42.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox43.Checked = False
        PictureBox43.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox44.Checked = False
        PictureBox44.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox45.Checked = False
        PictureBox45.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox46.Checked = False
        PictureBox46.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox47.Checked = False
        PictureBox47.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox48.Checked = False
        PictureBox48.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox49.Checked = False
        PictureBox49.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox50.Checked = False
        PictureBox50.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox51.Checked = False
        PictureBox51.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox52.Checked = False
        PictureBox52.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox53.Checked = False
        PictureBox53.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox54.Checked = False
        PictureBox54.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox55.Checked = False
        PictureBox55.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox56.Checked = False
        PictureBox56.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox57.Checked = False
        PictureBox57.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox58.Checked = False
        PictureBox58.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox59.Checked = False
        PictureBox59.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox60.Checked = False
        ' PictureBox60 ends the low group, matching the n <= 60 test used when the old images were
        ' collected.
        PictureBox60.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)

        ' The numbering jumps from 60 to 200, and only the boxes named in this method are reset. A
        ' box added outside 0–60 or 200–265 must be given its own pair of lines here, or it will
        ' keep its check and color.
        CheckBox200.Checked = False
        ' PictureBox200 starts the high group, matching the n >= 200 test used when collecting.
        ' The group holds 265 − 200 + 1 = 66 pairs.
        PictureBox200.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox201.Checked = False
        PictureBox201.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox202.Checked = False
        PictureBox202.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox203.Checked = False
        PictureBox203.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox204.Checked = False
        PictureBox204.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox205.Checked = False
        PictureBox205.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox206.Checked = False
        PictureBox206.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox207.Checked = False
        PictureBox207.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox208.Checked = False
        PictureBox208.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox209.Checked = False
        PictureBox209.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox210.Checked = False
        PictureBox210.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox211.Checked = False
        PictureBox211.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox212.Checked = False
        PictureBox212.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox213.Checked = False
        PictureBox213.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox214.Checked = False
        PictureBox214.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox215.Checked = False
        PictureBox215.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox216.Checked = False
        PictureBox216.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox217.Checked = False
        PictureBox217.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox218.Checked = False
        PictureBox218.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox219.Checked = False
        PictureBox219.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox220.Checked = False
        PictureBox220.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox221.Checked = False
        PictureBox221.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox222.Checked = False
        PictureBox222.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox223.Checked = False
        PictureBox223.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox224.Checked = False
        PictureBox224.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox225.Checked = False
        PictureBox225.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox226.Checked = False
        PictureBox226.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox227.Checked = False
        PictureBox227.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox228.Checked = False
        PictureBox228.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox229.Checked = False
        PictureBox229.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox230.Checked = False
        PictureBox230.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox231.Checked = False
        PictureBox231.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox232.Checked = False
        PictureBox232.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        ' The image path is rebuilt from FilePath and GrayColor on every line, not computed once.
        ' So a CheckedChanged handler that called FilePath_Definition partway through would change
        ' the folder for every box after it. An empty result would make those later loads look in
        ' the working directory.
        CheckBox233.Checked = False
        PictureBox233.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox234.Checked = False
        PictureBox234.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox235.Checked = False
        PictureBox235.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox236.Checked = False
        PictureBox236.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox237.Checked = False
        PictureBox237.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox238.Checked = False
        PictureBox238.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox239.Checked = False
        PictureBox239.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox240.Checked = False
        PictureBox240.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox241.Checked = False
        PictureBox241.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox242.Checked = False
        PictureBox242.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox243.Checked = False
        PictureBox243.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox244.Checked = False
        PictureBox244.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox245.Checked = False
        PictureBox245.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox246.Checked = False
        PictureBox246.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox247.Checked = False
        PictureBox247.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox248.Checked = False
        PictureBox248.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox249.Checked = False
        PictureBox249.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox250.Checked = False
        PictureBox250.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox251.Checked = False
        PictureBox251.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox252.Checked = False
        PictureBox252.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox253.Checked = False
        PictureBox253.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox254.Checked = False
        PictureBox254.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox255.Checked = False
        PictureBox255.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox256.Checked = False
        PictureBox256.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox257.Checked = False
        PictureBox257.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox258.Checked = False
        PictureBox258.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox259.Checked = False
        PictureBox259.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox260.Checked = False
        PictureBox260.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox261.Checked = False
        PictureBox261.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox262.Checked = False
        PictureBox262.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox263.Checked = False
        PictureBox263.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox264.Checked = False
        PictureBox264.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        CheckBox265.Checked = False
        ' PictureBox265 ends the high group and matches the upper bound 265 of the collecting
        ' loop. Once this line completes, every collected box holds a gray image, so none of the
        ' listed images is still on screen through the box it came from.
        PictureBox265.BackgroundImage = System.Drawing.Image.FromFile(FilePath & GrayColor)
        ' Disposal waits until every box has its new image, so no box points at a disposed image
        ' while it may repaint. Releasing the old images also frees the files they keep open. This
        ' matters because each run of this method loads 127 new gray images from disk, and without
        ' disposal those handles would pile up across runs.
        For Each img As System.Drawing.Image In oldImages
            ' If a FromFile call throws earlier in the method, this loop is never reached and none
            ' of the collected images are disposed here. The boxes already replaced simply stop
            ' referring to theirs.
            img.Dispose()
        Next
    End Sub

#End Region

#Region "Charts Combo Change Generation"

    '***************** Getting File Path of Marker File
    Private Function FilePath_Definition(ByVal marker_file As String) As String
        ' The three install roots are checked in a fixed order: 64-bit, then 32-bit, then the
        ' plain folder. The first root that holds marker_file wins, even if another root also
        ' holds it. Each root is joined to "Data\Markers\" with no separator, so every root must
        ' end in a backslash. For example, a root of "X:\Base\" gives "X:\Base\Data\Markers\". The
        ' returned folder does not include marker_file, because the name is only used to test that
        ' the file exists.
        If My.Computer.FileSystem.FileExists(FilePath_64bit & "Data\Markers\" & marker_file) Then
            ' The stored folder ends in a backslash, so a caller appends only a bare file name, as
            ' GrayColorDCs does with GrayColor. FilePath is shared with the rest of the class, so
            ' assigning it here changes the folder every later image load uses.
            FilePath = FilePath_64bit & "Data\Markers\"
        ElseIf My.Computer.FileSystem.FileExists(FilePath_32bit & "Data\Markers\" & marker_file) Then
            ' Reached only when the 64-bit root lacks the file. The 32-bit root is tested with the
            ' same relative path, so every root needs the same Data\Markers layout under it.
            FilePath = FilePath_32bit & "Data\Markers\"
        ElseIf My.Computer.FileSystem.FileExists(FilePath_Folder & "Data\Markers\" & marker_file) Then
            ' The plain folder is the last root tried, so it is used only when neither of the
            ' other two holds marker_file. A file present only here is still found, just after two
            ' failed existence checks.
            FilePath = FilePath_Folder & "Data\Markers\"
        Else
            ' When no root has the file, the result is an empty string rather than an error. Any
            ' later FilePath & name then becomes a bare file name, and FromFile resolves it
            ' against the current working directory.
            FilePath = ""
        End If
        ' This function also stores its result in FilePath, not just returns it. So a failed
        ' lookup clears any folder found by an earlier call. GrayColorDCs reads FilePath directly,
        ' so this must run first with a marker name whose folder also holds the GrayColor image.
        Return FilePath
    End Function

#End Region

End Class
