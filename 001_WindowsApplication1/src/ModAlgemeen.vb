' Moves the annotation objects on the active Solid Edge draft sheet onto layers listed in a
' settings workbook, instellingen.xls, which is read from the program's start folder. Main first
' attaches to the running Solid Edge and its active draft. It then opens the workbook in a hidden
' Excel instance, creates the layers named in column 2 and moves each object type named in column
' 1 onto the layer in column 2 of the same row. If cell E1 holds Yes, it finally deletes empty
' layers. All routines share the module-level references below, so the connect routines must run
' before any of the others, and both columns are read from row 1 down to a cell holding ######.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports SolidEdgeFramework
Imports SolidEdgeFrameworkSupport

Module ModAlgemeen
    ''' <summary>
    ''' Set by SE_app_connect and SE_draft_connect; the layer routines work only on SE_sheet, which
    ''' is the sheet that was active when the draft was connected, so other sheets of the draft are
    ''' left unchanged.
    ''' </summary>
    Public SE_app As SolidEdgeFramework.Application
    Public SE_draft As SolidEdgeDraft.DraftDocument
    Public SE_sheet, SE_BGsheet As SolidEdgeDraft.Sheet
    ''' <summary>
    ''' These stay open from XL_connect until XL_disconnect; XLSheet is the first worksheet of the
    ''' settings workbook and is the only one the routines read.
    ''' </summary>
    Public XLApp As Excel.Application
    Public XLFile As Excel.Workbook
    Public XLSheet As Excel.Worksheet


    'App
    Public LayerNamen As SolidEdgeFramework.Layers

    ''' <summary>
    ''' The order matters: layers must exist before ItemsVerplaatsen assigns objects to them by
    ''' name, and LegenlayersWeg runs last so layers that just received objects are no longer empty.
    ''' </summary>
    Sub main()
        SplashScreen2.Visible = True
        SplashScreen2.Show()
        SE_app_connect()
        SE_draft_connect()

        ' Called outside the Try, because if the workbook cannot be opened there is nothing for
        ' XL_disconnect to close; XL_connect then quits Excel itself and rethrows.
        XL_connect()

        ' The Finally makes sure the hidden Excel instance is closed even when a Solid Edge call
        ' inside the block throws.
        Try
            BenodigdeLagenAanmaken()

            ItemsVerplaatsen()
            LegenlayersWeg()

        Finally
            XL_disconnect()
        End Try
        SplashScreen2.Visible = False

    End Sub

    Public Sub SE_app_connect()
        Try
            ' GetObject with no path attaches to an already running Solid Edge instead of starting
            ' one; if none is running the call throws and the program stops after the message.
            SE_app = GetObject(, "Solidedge.Application")
        Catch ex As Exception
            MsgBox("Solid Edge is niet opgestart, start Solid Edge")
            End
        End Try
    End Sub

    Public Sub SE_draft_connect()
        ' Reconnects to the application first, so this routine also works when called alone; in
        ' Main this means the application is looked up twice.
        SE_app_connect()
        Try
            ' If the active document is not a draft, the assignment to a DraftDocument variable
            ' fails and lands in the Catch, which ends the program.
            SE_draft = SE_app.ActiveDocument
            SE_sheet = SE_draft.ActiveSheet
        Catch ex As Exception
            MsgBox("Draft is niet opgestart, start de Draft omgeving")
            End
        End Try

    End Sub

    Public Sub XL_connect()
        ' CreateObject always starts a new Excel process, so a workbook the user already has open
        ' in Excel is not disturbed.
        XLApp = CreateObject("Excel.Application")
        Try
            ' The settings file must lie next to the executable; if it is missing, Open throws.
            XLFile = XLApp.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\instellingen.xls")
        Catch
            ' Quits the Excel process just started, so a failed open does not leave an invisible
            ' Excel running, then passes the error on to the caller.
            XLApp.Quit()
            Throw
        End Try
        XLSheet = XLFile.Worksheets(1)
        XLApp.Visible = False
    End Sub

    Public Sub XL_disconnect()
        ' Closes the workbook before quitting Excel; the three references are then cleared so the
        ' module no longer holds the COM objects.
        XLFile.Close()
        XLApp.Quit()
        XLSheet = Nothing
        XLFile = Nothing
        XLApp = Nothing
    End Sub

    ''' <summary>
    ''' For each settings row, the text in column 1 selects one object collection of the active
    ''' sheet, and every object in it is put on the layer named in column 2. If two rows name the
    ''' same type, the later row wins: with row 2 holding Dimensions and MATEN and row 5 holding
    ''' Dimensions and DETAIL, all dimensions end on DETAIL.
    ''' </summary>
    Sub ItemsVerplaatsen()
        Dim Balloons As SolidEdgeFrameworkSupport.Balloons = SE_sheet.Balloons
        Dim BlockLabels As SolidEdgeDraft.BlockLabels = SE_sheet.BlockLabels
        Dim Blocks As SolidEdgeDraft.BlockOccurrences
        Dim BoltHoleCircles As SolidEdgeFrameworkSupport.BoltHoleCircles = SE_sheet.BoltHoleCircles
        Dim CenterLines As SolidEdgeFrameworkSupport.CenterLines = SE_sheet.CenterLines
        Dim CenterMarks As SolidEdgeFrameworkSupport.CenterMarks = SE_sheet.CenterMarks
        Dim Connectors As SolidEdgeFrameworkSupport.Connectors = SE_sheet.Connectors
        Dim CornerAnnotations As SolidEdgeFrameworkSupport.CornerAnnotations = SE_sheet.CornerAnnotations
        Dim DatumFrames As SolidEdgeFrameworkSupport.DatumFrames = SE_sheet.DatumFrames
        Dim DatumPoints As SolidEdgeFrameworkSupport.DatumPoints = SE_sheet.DatumPoints
        Dim DatumTargets As SolidEdgeFrameworkSupport.DatumTargets = SE_sheet.DatumTargets
        Dim Dimensions As SolidEdgeFrameworkSupport.Dimensions = SE_sheet.Dimensions
        Dim Excel_Type As String
        Dim FeatureControlFrames As SolidEdgeFrameworkSupport.FeatureControlFrames = SE_sheet.FeatureControlFrames
        Dim Groups As SolidEdgeFrameworkSupport.Groups
        Dim HoleTables As SolidEdgeDraft.HoleTables
        Dim Item As Integer
        Dim Leaders As SolidEdgeFrameworkSupport.Leaders = SE_sheet.Leaders
        Dim PartsLists As SolidEdgeDraft.PartsLists
        Dim SurfaceFinishSymbols As SolidEdgeFrameworkSupport.SurfaceFinishSymbols = SE_sheet.SurfaceFinishSymbols
        Dim Symbols As SolidEdgeFramework.Symbols = SE_sheet.Symbols
        Dim TextBoxes As SolidEdgeFrameworkSupport.TextBoxes = SE_sheet.TextBoxes
        Dim WeldSymbols As SolidEdgeFrameworkSupport.WeldSymbols = SE_sheet.WeldSymbols

        ' HoleTables and PartsLists come from the draft rather than the sheet; no case below uses
        ' them.
        Groups = SE_sheet.Groups
        Blocks = SE_sheet.BlockOccurrences
        HoleTables = SE_draft.HoleTables
        PartsLists = SE_draft.PartsLists

        Item = 1 ' We starten bij Item 1 in Excel
        ' Row 1 is the first data row; the workbook has no header row.
        Excel_Type = XLSheet.Cells(Item, 1).value

        ' The sheet must contain a ###### row in column 1, because the loop only stops there. Text
        ' in column 1 that matches none of the cases below leaves the sheet unchanged for that
        ' row.
        While Excel_Type <> "######" ' Loopen tot dit teken
            Select Case Excel_Type ' Per object type de items bij langs gaan.

                Case "Balloons"
                    Dim i As Integer
                    For i = 1 To Balloons.Count
                        ' Balloons and callouts share one collection; BalloonType splits them, so
                        ' the Balloons row moves every balloon except callouts and the Callouts
                        ' row moves only callouts.
                        If Balloons.Item(i).BalloonType <> SolidEdgeFrameworkSupport.DimBalloonTypeConstants.igBalloonCallout Then
                            Balloons.Item(i).Layer = XLSheet.Cells(Item, 2).value
                        End If
                    Next

                Case "Callouts"
                    Dim i As Integer
                    For i = 1 To Balloons.Count
                        If Balloons.Item(i).BalloonType = SolidEdgeFrameworkSupport.DimBalloonTypeConstants.igBalloonCallout Then
                            Balloons.Item(i).Layer = XLSheet.Cells(Item, 2).value
                        End If
                    Next

                Case "Blocklabels"
                    Dim i As Integer
                    For i = 1 To BlockLabels.Count
                        BlockLabels.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next


                Case "BoltHoleCircles"
                    Dim i As Integer
                    For i = 1 To BoltHoleCircles.Count
                        BoltHoleCircles.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Centerlines"
                    Dim i As Integer
                    For i = 1 To CenterLines.Count
                        CenterLines.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Connectors"
                    Dim i As Integer
                    For i = 1 To Connectors.Count
                        Connectors.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "CornerAnnotations"
                    Dim i As Integer
                    For i = 1 To CornerAnnotations.Count
                        CornerAnnotations.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Datumframes"
                    Dim i As Integer
                    For i = 1 To DatumFrames.Count
                        DatumFrames.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "DatumPoints"
                    Dim i As Integer
                    For i = 1 To DatumPoints.Count
                        DatumPoints.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "DatumTargets"
                    Dim i As Integer
                    For i = 1 To DatumTargets.Count
                        DatumTargets.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Dimensions"
                    Dim i As Integer
                    For i = 1 To Dimensions.Count
                        Dimensions.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "FeatureControlFrames"
                    Dim i As Integer
                    For i = 1 To FeatureControlFrames.Count
                        FeatureControlFrames.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Leaders"
                    Dim i As Integer
                    For i = 1 To Leaders.Count
                        Leaders.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "SurfaceFinishSymbols"
                    Dim i As Integer
                    For i = 1 To SurfaceFinishSymbols.Count
                        SurfaceFinishSymbols.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Symbols"
                    Dim i As Integer
                    For i = 1 To Symbols.Count
                        Symbols.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "TextBoxes"
                    Dim i As Integer
                    For i = 1 To TextBoxes.Count
                        TextBoxes.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "WeldSymbols"
                    Dim i As Integer
                    For i = 1 To WeldSymbols.Count
                        WeldSymbols.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Groups"
                    Dim i As Integer
                    For i = 1 To Groups.Count
                        Groups.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Blocks"
                    Dim i As Integer
                    For i = 1 To Blocks.Count
                        Blocks.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

                Case "Centermarks"
                    Dim i As Integer
                    For i = 1 To CenterMarks.Count
                        CenterMarks.Item(i).Layer = XLSheet.Cells(Item, 2).value
                    Next

            End Select

            ' Moves to the next row; the settings are read one row at a time and are not cached.
            Item = Item + 1 'Volgende item
            Excel_Type = XLSheet.Cells(Item, 1).value ' Happy Loop
        End While
    End Sub

    ''' <summary>
    ''' Makes sure every layer named in column 2, from row 1 to the ###### row, exists on the active
    ''' sheet. As a side effect, every existing layer name is turned into upper case.
    ''' </summary>
    Public Sub BenodigdeLagenAanmaken()
        Dim Lagen As Integer
        Dim Laagnaam As String
        Dim BestaatLaag As Boolean
        Lagen = 1
        LayerNamen = SE_sheet.Layers

        ' This reads column 2, the layer column, and stops at its own ###### cell, so the layer
        ' list can be longer or shorter than the type list in column 1.
        Laagnaam = XLSheet.Cells(Lagen, 2).value

        While Laagnaam <> "######"
            Dim Laag As SolidEdgeFramework.Layer
            Dim LaagnaamHoofd As String

            ' Reset for each row; without this, one match would stop all later layers from being
            ' created.
            BestaatLaag = False

            ' The loop over all layers runs again for each settings row, so with 4 rows and 6
            ' layers it makes 24 passes, each with two renames.
            For Each Laag In LayerNamen
                LaagnaamHoofd = Laag.Name
                LaagnaamHoofd = UCase(LaagnaamHoofd)
                ' The layer is renamed in two steps: first to the intermediate name xxxxx and then
                ' to its upper-case name. The second lookup on the next line uses the layer's
                ' current name, which at that point is xxxxx.
                LayerNamen.Item(Laag.Name.ToString).Name = "xxxxx" ' Een prutslayer maken
                LayerNamen.Item(Laag.Name.ToString).Name = LaagnaamHoofd ' De Hoofdletter LayerNaam als namen geven

                ' Compares without regard to case, because the existing name has just been
                ' upper-cased while the settings text may be in any case; a layer named "maten" is
                ' thus found for a cell holding Maten.
                If Laag.Name.ToLower = Laagnaam.ToLower Then
                    BestaatLaag = True
                End If
            Next

            ' A new layer gets the spelling from the cell, not upper case; it is only upper-cased
            ' when a later row runs the rename loop again.
            If Not BestaatLaag Then LayerNamen.Add(Laagnaam)
            Lagen = Lagen + 1
            Laagnaam = XLSheet.Cells(Lagen, 2).value
        End While

        LayerNamen = Nothing

    End Sub

    Public Sub LegenlayersWeg()
        ' Empty layers are only deleted when cell E1 holds exactly Yes; any other value, including
        ' an empty cell, skips the whole routine.
        If XLSheet.Cells(1, 5).value = "Yes" Then
            LayerNamen = SE_sheet.Layers
            ' Count plus one makes the loop index run backwards: with 3 layers, aantal_lagen is 4,
            ' laag 1 to 3 visit items 3, 2 and 1, and laag 4 is skipped. Going from the end keeps
            ' the indexes of layers not yet visited valid after a delete.
            Dim aantal_lagen As Integer = LayerNamen.Count + 1
            Dim laag As Integer

            For laag = 1 To aantal_lagen
                If laag <> aantal_lagen Then
                    ' The layer named default, in any case, is never deleted, even when it is
                    ' empty.
                    If LayerNamen.Item(aantal_lagen - laag).Name.ToLower = "default" Then GoTo overslaan
                    If LayerNamen.Item(aantal_lagen - laag).IsEmpty = True Then
                        Try
                            ' A failed delete is reported to the user, and the loop carries on
                            ' with the next lower index.
                            LayerNamen.Item(aantal_lagen - laag).Delete()
                        Catch ex As Exception
                            MsgBox("Laag " & LayerNamen.Item(aantal_lagen - laag).Name & " kon niet worden verwijderd. Probeer het handmatig.")
                        End Try
                    End If
                End If
overslaan:
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates a layer named Temp and moves every line, circle, arc, text box and balloon into it.
    ''' This covers all block views of the draft and all sheets except the one named "2D Model",
    ''' where groups are moved too. It then puts each object type named in column 1 on the active
    ''' sheet onto layer Default; column 2 is not used here.
    ''' </summary>
    Sub ItemsAAAVerplaatsen()
        Dim Arcs2d As SolidEdgeFrameworkSupport.Arcs2d
        Dim Balloons As SolidEdgeFrameworkSupport.Balloons = SE_sheet.Balloons
        Dim BalloonsinSheet As SolidEdgeFrameworkSupport.Balloons
        Dim BlockLabels As SolidEdgeDraft.BlockLabels = SE_sheet.BlockLabels
        Dim Blocks As SolidEdgeDraft.BlockOccurrences
        Dim BoltHoleCircles As SolidEdgeFrameworkSupport.BoltHoleCircles = SE_sheet.BoltHoleCircles
        Dim Circles2d As SolidEdgeFrameworkSupport.Circles2d
        Dim CenterLines As SolidEdgeFrameworkSupport.CenterLines = SE_sheet.CenterLines
        Dim CenterMarks As SolidEdgeFrameworkSupport.CenterMarks = SE_sheet.CenterMarks
        Dim Connectors As SolidEdgeFrameworkSupport.Connectors = SE_sheet.Connectors
        Dim CornerAnnotations As SolidEdgeFrameworkSupport.CornerAnnotations = SE_sheet.CornerAnnotations
        Dim DatumFrames As SolidEdgeFrameworkSupport.DatumFrames = SE_sheet.DatumFrames
        Dim DatumPoints As SolidEdgeFrameworkSupport.DatumPoints = SE_sheet.DatumPoints
        Dim DatumTargets As SolidEdgeFrameworkSupport.DatumTargets = SE_sheet.DatumTargets
        Dim Dimensions As SolidEdgeFrameworkSupport.Dimensions = SE_sheet.Dimensions
        Dim Excel_Type As String
        Dim FeatureControlFrames As SolidEdgeFrameworkSupport.FeatureControlFrames = SE_sheet.FeatureControlFrames
        Dim Groups As SolidEdgeFrameworkSupport.Groups
        Dim Groups2d As SolidEdgeFrameworkSupport.Groups
        Dim Item As Integer
        Dim Lines2d As SolidEdgeFrameworkSupport.Lines2d
        Dim Leaders As SolidEdgeFrameworkSupport.Leaders = SE_sheet.Leaders
        Dim Sheet As SolidEdgeDraft.Sheet
        Dim Block As SolidEdgeDraft.Block
        Dim Blocks2 As SolidEdgeDraft.Blocks
        Dim BlockView As SolidEdgeDraft.BlockView
        Dim Sheets As SolidEdgeDraft.Sheets
        Dim SurfaceFinishSymbols As SolidEdgeFrameworkSupport.SurfaceFinishSymbols = SE_sheet.SurfaceFinishSymbols
        Dim Symbols As SolidEdgeFramework.Symbols = SE_sheet.Symbols
        Dim Temp As String
        Dim TextBoxes As SolidEdgeFrameworkSupport.TextBoxes = SE_sheet.TextBoxes
        Dim TextBoxesInSheet As SolidEdgeFrameworkSupport.TextBoxes
        Dim WeldSymbols As SolidEdgeFrameworkSupport.WeldSymbols = SE_sheet.WeldSymbols

        Dim TijdelijkeLaag As SolidEdgeFramework.Layer
        Dim TijdelijkeLaagBestaat As Boolean


        Groups = SE_sheet.Groups
        Blocks = SE_sheet.BlockOccurrences
        Sheets = SE_draft.Sheets

        '******************************************************************************
        '   Laag Temp aanmaken
        '******************************************************************************

        Temp = "Temp"

        ' Uses the active sheet's layer collection, so Temp is only looked up and added there,
        ' while the later loops assign Temp to objects on other sheets and in blocks.
        LayerNamen = SE_sheet.Layers

        ' The match on Temp ignores case, so a layer upper-cased to "TEMP" is found and no
        ' second layer is added.
        For Each TijdelijkeLaag In LayerNamen
            If TijdelijkeLaag.Name.ToLower = Temp.ToLower Then
                TijdelijkeLaagBestaat = True
            End If
        Next

        ' Adding the layer only when it is missing keeps Temp from being added twice when this
        ' routine is run again.
        If Not TijdelijkeLaagBestaat Then LayerNamen.Add(Temp)

        '******************************************************************************
        '   Eerst loop, de tijdelijke layer overal gelijk stellen
        '******************************************************************************

        Blocks2 = SE_draft.Blocks
        ' Blocks are read from the draft, not the sheet, so every block definition is processed
        ' regardless of which sheet is active.
        For i = 1 To Blocks2.Count
            Block = Blocks2.Item(i)
            For Each BlockView In Block.Views
                Lines2d = BlockView.Lines2d
                Circles2d = BlockView.Circles2d
                Arcs2d = BlockView.Arcs2d
                TextBoxesInSheet = BlockView.TextBoxes
                BalloonsinSheet = BlockView.Balloons

                For b = 1 To Lines2d.Count
                    Lines2d.Item(b).Layer = Temp
                Next

                For b = 1 To Circles2d.Count
                    Circles2d.Item(b).Layer = Temp
                Next

                For b = 1 To Arcs2d.Count
                    Arcs2d.Item(b).Layer = Temp
                Next

                For b = 1 To TextBoxesInSheet.Count
                    TextBoxesInSheet.Item(b).Layer = Temp
                Next

                For b = 1 To BalloonsinSheet.Count
                    BalloonsinSheet.Item(b).Layer = Temp
                Next

            Next

        Next

        '******************************************************************************
        '   Tweede loop, ook de sheets minus 2d model overal gelijk stellen
        '******************************************************************************

        For i = 1 To Sheets.Count
            ' The sheet named "2D Model" is skipped by name; the comparison is exact, so any other
            ' spelling is processed like a normal sheet.
            Sheet = Sheets.Item(i)
            ' Any error while handling a sheet is ignored and the remaining object types of that
            ' sheet are skipped; the loop then moves on to the next sheet.
            Try
                If Sheet.Name = "2D Model" Then GoTo Einde
                Lines2d = Sheet.Lines2d
                Circles2d = Sheet.Circles2d
                Arcs2d = Sheet.Arcs2d
                TextBoxesInSheet = Sheet.TextBoxes
                BalloonsinSheet = Sheet.Balloons
                Groups2d = Sheet.Groups

                For b = 1 To Lines2d.Count
                    Lines2d.Item(b).Layer = Temp
                Next

                For b = 1 To Circles2d.Count
                    Circles2d.Item(b).Layer = Temp
                Next

                For b = 1 To Arcs2d.Count
                    Arcs2d.Item(b).Layer = Temp
                Next

                For b = 1 To TextBoxesInSheet.Count
                    TextBoxesInSheet.Item(b).Layer = Temp
                Next

                For b = 1 To BalloonsinSheet.Count
                    BalloonsinSheet.Item(b).Layer = Temp
                Next

                For b = 1 To Groups2d.Count
                    Groups2d.Item(b).Layer = Temp
                Next

            Catch ex As Exception

            End Try
Einde:
        Next

        '******************************************************************************
        '   Derde loop, de standaarden toewijzen
        '******************************************************************************

        Item = 1 ' We starten bij Item 1 in Excel
        ' The same column-1 list as ItemsVerplaatsen drives this loop, read from row 1 down to the
        ' ###### row.
        Excel_Type = XLSheet.Cells(Item, 1).value

        While Excel_Type <> "######" ' Loopen tot dit teken
            Select Case Excel_Type ' Per object type de items bij langs gaan. 
                Case "Balloons"
                    Dim i As Integer
                    For i = 1 To Balloons.Count
                        ' There is no separate Callouts case here, so every balloon, callouts
                        ' included, is put on Default.
                        Balloons.Item(i).Layer = "Default"
                    Next

                Case "Blocklabels"
                    Dim i As Integer
                    For i = 1 To BlockLabels.Count
                        BlockLabels.Item(i).Layer = "Default"
                    Next


                Case "BoltHoleCircles"
                    Dim i As Integer
                    For i = 1 To BoltHoleCircles.Count
                        BoltHoleCircles.Item(i).Layer = "Default"
                    Next

                Case "Centerlines"
                    Dim i As Integer
                    For i = 1 To CenterLines.Count
                        CenterLines.Item(i).Layer = "Default"
                    Next

                Case "Connectors"
                    Dim i As Integer
                    For i = 1 To Connectors.Count
                        Connectors.Item(i).Layer = "Default"
                    Next

                Case "CornerAnnotations"
                    Dim i As Integer
                    For i = 1 To CornerAnnotations.Count
                        CornerAnnotations.Item(i).Layer = "Default"
                    Next

                Case "Datumframes"
                    Dim i As Integer
                    For i = 1 To DatumFrames.Count
                        DatumFrames.Item(i).Layer = "Default"
                    Next

                Case "DatumPoints"
                    Dim i As Integer
                    For i = 1 To DatumPoints.Count
                        DatumPoints.Item(i).Layer = "Default"
                    Next

                Case "DatumTargets"
                    Dim i As Integer
                    For i = 1 To DatumTargets.Count
                        DatumTargets.Item(i).Layer = "Default"
                    Next

                Case "Dimensions"
                    Dim i As Integer
                    For i = 1 To Dimensions.Count
                        Dimensions.Item(i).Layer = "Default"
                    Next

                Case "FeatureControlFrames"
                    Dim i As Integer
                    For i = 1 To FeatureControlFrames.Count
                        FeatureControlFrames.Item(i).Layer = "Default"
                    Next

                Case "Leaders"
                    Dim i As Integer
                    For i = 1 To Leaders.Count
                        Leaders.Item(i).Layer = "Default"
                    Next

                Case "SurfaceFinishSymbols"
                    Dim i As Integer
                    For i = 1 To SurfaceFinishSymbols.Count
                        SurfaceFinishSymbols.Item(i).Layer = "Default"
                    Next

                Case "Symbols"
                    Dim i As Integer
                    For i = 1 To Symbols.Count
                        Symbols.Item(i).Layer = "Default"
                    Next

                Case "TextBoxes"
                    Dim i As Integer
                    For i = 1 To TextBoxes.Count
                        TextBoxes.Item(i).Layer = "Default"
                    Next

                Case "WeldSymbols"
                    Dim i As Integer
                    For i = 1 To WeldSymbols.Count
                        WeldSymbols.Item(i).Layer = "Default"
                    Next

                Case "Groups"
                    Dim i As Integer
                    For i = 1 To Groups.Count
                        Groups.Item(i).Layer = "Default"
                    Next

                Case "Blocks"
                    Dim i As Integer
                    For i = 1 To Blocks.Count
                        Blocks.Item(i).Layer = "Default"
                    Next

                Case "Centermarks"
                    Dim i As Integer
                    For i = 1 To CenterMarks.Count
                        CenterMarks.Item(i).Layer = "Default"
                    Next

            End Select

            Item = Item + 1 'Volgende item
            Excel_Type = XLSheet.Cells(Item, 1).value ' Happy Loop
        End While

    End Sub

End Module
