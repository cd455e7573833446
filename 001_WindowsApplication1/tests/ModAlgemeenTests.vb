Imports Xunit

''' <summary>
''' The module's subs in the order that main calls them, on a draft that each test writes to the file
''' the Solid Edge stand-in reads, and reads back from that file after. XL_connect opens the settings
''' workbook beside the running program, which here is the test host, so the tests open theirs from
''' beside the tests in its place.
''' </summary>
Public Class ModAlgemeenTests
    Implements IDisposable

    Private ReadOnly DraftFile As String = IO.Path.GetTempFileName()

    <Fact>
    Public Sub MainMovesEachListedTypeOntoItsLayerAndDeletesTheEmptyLayersButDefault()
        Connect(<document kind="Draft">
                    <sheet name="Sheet1" active="true">
                        <layer name="Default"/>
                        <layer name="Oud"/>
                        <Balloons layer="Default"/>
                        <Balloons layer="Default" callout="true"/>
                        <BlockLabels layer="Default"/>
                        <BoltHoleCircles layer="Default"/>
                        <CenterLines layer="Default"/>
                        <Connectors layer="Default"/>
                        <CornerAnnotations layer="Default"/>
                        <DatumFrames layer="Default"/>
                        <DatumPoints layer="Default"/>
                        <DatumTargets layer="Default"/>
                        <Dimensions layer="Default"/>
                        <FeatureControlFrames layer="Default"/>
                        <Leaders layer="Default"/>
                        <SurfaceFinishSymbols layer="Default"/>
                        <Symbols layer="Default"/>
                        <TextBoxes layer="Default"/>
                        <WeldSymbols layer="Default"/>
                        <Groups layer="Default"/>
                        <BlockOccurrences layer="Default"/>
                        <CenterMarks layer="Default"/>
                    </sheet>
                </document>, "instellingen.xls")
        BenodigdeLagenAanmaken()
        ItemsVerplaatsen()
        LegenlayersWeg()
        XL_disconnect()

        ' The settings workbook puts each type on a layer of its own name, and callouts on Callouts.
        Dim layers = {"Balloons", "Callouts", "Blocklabels", "BoltHoleCircles", "Centerlines", "Connectors", "CornerAnnotations", "Datumframes", "DatumPoints", "DatumTargets", "Dimensions", "FeatureControlFrames", "Leaders", "SurfaceFinishSymbols", "Symbols", "TextBoxes", "WeldSymbols", "Groups", "Blocks", "Centermarks"}
        Dim draft = XElement.Load(DraftFile)
        Assert.Equal(layers, ItemLayers(draft))
        Assert.Equal({"Default"}.Concat(layers), LayerNames(draft), StringComparer.OrdinalIgnoreCase)
    End Sub

    <Fact>
    Public Sub LayersMissingFromColumn2AreCreatedOnceAndExistingOnesAreUpperCasedAndMatchedWhateverTheirCase()
        Connect(<document kind="Draft">
                    <sheet name="Sheet1" active="true">
                        <layer name="Default"/>
                        <layer name="notes"/>
                    </sheet>
                </document>, "rules.xls")
        BenodigdeLagenAanmaken()

        ' Column 2 of rules.xls names Notes, Dims and Dims.
        Assert.Equal({"DEFAULT", "NOTES", "DIMS"}, LayerNames(XElement.Load(DraftFile)))
    End Sub

    <Fact>
    Public Sub AnUnknownTypeMovesNothingAndAnythingButYesInE1DeletesNoLayer()
        Connect(<document kind="Draft">
                    <sheet name="Sheet1" active="true">
                        <layer name="Default"/>
                        <layer name="Oud"/>
                        <TextBoxes layer="Default"/>
                        <Dimensions layer="Default"/>
                        <Leaders layer="Default"/>
                    </sheet>
                </document>, "rules.xls")
        BenodigdeLagenAanmaken()
        ItemsVerplaatsen()
        LegenlayersWeg()
        XL_disconnect()

        ' rules.xls spells its first type Textboxes, moves dimensions and leaders to Dims after it, and
        ' holds "yes" in E1.
        Dim draft = XElement.Load(DraftFile)
        Assert.Equal({"DEFAULT", "Dims", "Dims"}, ItemLayers(draft))
        Assert.Equal({"DEFAULT", "OUD", "NOTES", "DIMS"}, LayerNames(draft))
    End Sub

    <Fact>
    Public Sub ItemsAAAVerplaatsenPutsBlockViewAndSheetItemsOnTempSaveOn2DModelAndResetsTheListedTypesToDefault()
        Connect(<document kind="Draft">
                    <sheet name="Sheet1" active="true">
                        <layer name="Default"/>
                        <layer name="Dims"/>
                        <Dimensions layer="Dims"/>
                        <TextBoxes layer="Default"/>
                        <Lines2d layer="Default"/>
                        <Groups layer="Default"/>
                    </sheet>
                    <sheet name="2D Model">
                        <layer name="Default"/>
                        <Circles2d layer="Default"/>
                    </sheet>
                    <block>
                        <view>
                            <Arcs2d layer="Default"/>
                            <Balloons layer="Default"/>
                        </view>
                    </block>
                </document>, "rules.xls")
        ItemsAAAVerplaatsen()

        ' rules.xls lists Dimensions and Leaders; its Textboxes row names no type that is reset.
        Dim draft = XElement.Load(DraftFile)
        Assert.Equal({"Default", "Temp", "Temp", "Temp", "Default", "Temp", "Temp"}, ItemLayers(draft))
        Assert.Equal({"Default", "Dims", "Temp"}, LayerNames(draft))
    End Sub

    <Fact>
    Public Sub ItemsAAAVerplaatsenFindsTheTempLayerWhateverItsCase()
        Connect(<document kind="Draft">
                    <sheet name="Sheet1" active="true">
                        <layer name="DEFAULT"/>
                        <layer name="TEMP"/>
                    </sheet>
                </document>, "rules.xls")
        ItemsAAAVerplaatsen()

        ' BenodigdeLagenAanmaken upper-cases every layer, Temp too.
        Assert.Equal({"DEFAULT", "TEMP"}, LayerNames(XElement.Load(DraftFile)))
    End Sub

    ''' <summary>
    ''' What main does before BenodigdeLagenAanmaken: attaches to Solid Edge, with the draft written for
    ''' the stand-in to read, and opens the settings, here a workbook from beside the tests.
    ''' </summary>
    Private Sub Connect(draft As XElement, workbook As String)
        draft.Save(DraftFile)
        Environment.SetEnvironmentVariable("SE_ACTIVE_DOCUMENT", DraftFile)
        SE_app_connect()
        SE_draft_connect()
        XLApp = CreateObject("Excel.Application")
        XLFile = XLApp.Workbooks.Open(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, workbook))
        XLSheet = XLFile.Worksheets(1)
    End Sub

    ''' <summary>
    ''' The layer of every item in the file, in its order.
    ''' </summary>
    Private Shared Function ItemLayers(draft As XElement) As IEnumerable(Of String)
        Return From item In draft.Descendants() Where item.@layer IsNot Nothing Select item.@layer
    End Function

    ''' <summary>
    ''' The layers of the first sheet, which is the active one.
    ''' </summary>
    Private Shared Function LayerNames(draft As XElement) As IEnumerable(Of String)
        Return From layer In draft.<sheet>.First().<layer> Select layer.@name
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(DraftFile)
    End Sub
End Class
