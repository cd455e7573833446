' Stands in for Solid Edge, the CAD system that the program in 001_WindowsApplication1 attaches to
' (ProgId SolidEdge.Application), with only what the program calls. The document that this Solid Edge
' has open is the XML file named by the environment variable SE_ACTIVE_DOCUMENT (see
' ../sample-draft.xml); when it is not set, no Solid Edge runs. Every change is written back to that
' file at once. Layer names match whatever their case.
Imports System.Runtime.InteropServices
Imports SolidEdgeDraft
Imports SolidEdgeFrameworkSupport

Namespace SolidEdge

    <ProgId("SolidEdge.Application")>
    Public Class Application
        Implements SolidEdgeFramework.Application

        Public Sub New()
            If DocumentFile() Is Nothing Then Throw New InvalidOperationException("Solid Edge is not running.")
        End Sub

        ''' <summary>
        ''' The document as its file holds it now: a draft, or, for any other kind, an object that is
        ''' no draft.
        ''' </summary>
        Public ReadOnly Property ActiveDocument As Object Implements SolidEdgeFramework.Application.ActiveDocument
            Get
                Dim document = XDocument.Load(DocumentFile(), LoadOptions.SetBaseUri).Root
                If document.@kind <> "Draft" Then Return New Object()
                Return New DraftDocument With {.Element = document}
            End Get
        End Property

        Private Shared Function DocumentFile() As String
            Return Environment.GetEnvironmentVariable("SE_ACTIVE_DOCUMENT")
        End Function
    End Class

    ''' <summary>
    ''' A part of the document, read from and written to its element in the file.
    ''' </summary>
    Public Class Part
        Friend Element As XElement

        ''' <summary>
        ''' The collection of the child elements named like the collection's class, or name.
        ''' </summary>
        Friend Function Make(Of C As {Items, New})(Optional name As String = Nothing) As C
            Return New C With {.Elements = Element.Elements(If(name, GetType(C).Name)).ToList()}
        End Function

        Protected Shared Sub Save(document As XDocument)
            document.Save(New Uri(document.BaseUri).LocalPath)
        End Sub

        Protected Shared Function SameName(name As String, other As String) As Boolean
            Return String.Equals(name, other, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class Items
        Friend Elements As List(Of XElement)

        Public ReadOnly Property Count As Integer
            Get
                Return Elements.Count
            End Get
        End Property
    End Class

    Public Class Items(Of T As {Part, New})
        Inherits Items

        Public Function Item(Index As Integer) As T
            Return New T With {.Element = Elements(Index - 1)}
        End Function
    End Class

    ''' <summary>
    ''' An item on a sheet or in a block view, on the layer that its element names.
    ''' </summary>
    Public Class DraftItem
        Inherits Part

        Public Property Layer As String
            Get
                Return Element.@layer
            End Get
            Set(value As String)
                Element.@layer = value
                Save(Element.Document)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A balloon; callout="true" on its element makes it a callout.
    ''' </summary>
    Public Class Balloon
        Inherits DraftItem

        Public ReadOnly Property BalloonType As DimBalloonTypeConstants
            Get
                ' A balloon that is no callout has a type that the program never names.
                Return If(Element.@callout = "true", DimBalloonTypeConstants.igBalloonCallout, CType(0, DimBalloonTypeConstants))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' What a sheet and a block view both hold.
    ''' </summary>
    Public Class Drawing
        Inherits Part

        Public ReadOnly Property Lines2d As Lines2d
            Get
                Return Make(Of Lines2d)()
            End Get
        End Property

        Public ReadOnly Property Circles2d As Circles2d
            Get
                Return Make(Of Circles2d)()
            End Get
        End Property

        Public ReadOnly Property Arcs2d As Arcs2d
            Get
                Return Make(Of Arcs2d)()
            End Get
        End Property

        Public ReadOnly Property TextBoxes As TextBoxes
            Get
                Return Make(Of TextBoxes)()
            End Get
        End Property

        Public ReadOnly Property Balloons As Balloons
            Get
                Return Make(Of Balloons)()
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The layers of a sheet: its layer elements.
    ''' </summary>
    Public Class Layers
        Inherits Part
        Implements SolidEdgeFramework.Layers

        Public ReadOnly Property Count As Integer Implements SolidEdgeFramework.Layers.Count
            Get
                Return All().Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements SolidEdgeFramework.Layers.GetEnumerator, IEnumerable.GetEnumerator
            Return All().GetEnumerator()
        End Function

        ''' <summary>
        ''' The layer of that name, or at that position counted from 1.
        ''' </summary>
        Public Function Item(Index As Object) As SolidEdgeFramework.Layer Implements SolidEdgeFramework.Layers.Item
            If TypeOf Index Is String Then Return All().First(Function(layer) SameName(layer.Name, Index))
            Return All()(Index - 1)
        End Function

        Public Function Add(Name As String) As SolidEdgeFramework.Layer Implements SolidEdgeFramework.Layers.Add
            Dim layer As New XElement("layer", New XAttribute("name", Name))
            Element.Add(layer)
            Save(Element.Document)
            Return New Layer With {.Element = layer}
        End Function

        Private Function All() As List(Of SolidEdgeFramework.Layer)
            Return Element.Elements("layer").Select(Function(layer) CType(New Layer With {.Element = layer}, SolidEdgeFramework.Layer)).ToList()
        End Function
    End Class

    ''' <summary>
    ''' A layer of a sheet. A new name takes the sheet's items on the layer along.
    ''' </summary>
    Public Class Layer
        Inherits Part
        Implements SolidEdgeFramework.Layer

        Public Property Name As String Implements SolidEdgeFramework.Layer.Name
            Get
                Return Element.@name
            End Get
            Set(value As String)
                For Each item In ItemsOnIt()
                    item.@layer = value
                Next
                Element.@name = value
                Save(Element.Document)
            End Set
        End Property

        Public ReadOnly Property IsEmpty As Boolean Implements SolidEdgeFramework.Layer.IsEmpty
            Get
                Return ItemsOnIt().Count = 0
            End Get
        End Property

        Public Sub Delete() Implements SolidEdgeFramework.Layer.Delete
            Dim document = Element.Document
            Element.Remove()
            Save(document)
        End Sub

        Private Function ItemsOnIt() As List(Of XElement)
            Return Element.Parent.Elements().Where(Function(item) SameName(item.@layer, Name)).ToList()
        End Function
    End Class

    ''' <summary>
    ''' The symbols of a sheet, reached through the library's interface.
    ''' </summary>
    Public Class Symbols
        Inherits Items(Of DraftItem)
        Implements SolidEdgeFramework.Symbols

        Private ReadOnly Property SymbolCount As Integer Implements SolidEdgeFramework.Symbols.Count
            Get
                Return Count
            End Get
        End Property

        Private Function SymbolItem(Index As Object) As Object Implements SolidEdgeFramework.Symbols.Item
            Return Item(Index)
        End Function
    End Class

End Namespace

Namespace SolidEdgeDraft

    Public Class DraftDocument
        Inherits SolidEdge.Part

        Public ReadOnly Property ActiveSheet As Sheet
            Get
                Return New Sheet With {.Element = Element.Elements("sheet").First(Function(sheet) sheet.@active = "true")}
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Make(Of Sheets)("sheet")
            End Get
        End Property

        Public ReadOnly Property Blocks As Blocks
            Get
                Return Make(Of Blocks)("block")
            End Get
        End Property

        Public ReadOnly Property HoleTables As New HoleTables

        Public ReadOnly Property PartsLists As New PartsLists
    End Class

    Public Class Sheet
        Inherits SolidEdge.Drawing

        Public ReadOnly Property Name As String
            Get
                Return Element.@name
            End Get
        End Property

        Public ReadOnly Property Layers As SolidEdge.Layers
            Get
                Return New SolidEdge.Layers With {.Element = Element}
            End Get
        End Property

        Public ReadOnly Property BlockLabels As BlockLabels
            Get
                Return Make(Of BlockLabels)()
            End Get
        End Property

        Public ReadOnly Property BlockOccurrences As BlockOccurrences
            Get
                Return Make(Of BlockOccurrences)()
            End Get
        End Property

        Public ReadOnly Property BoltHoleCircles As BoltHoleCircles
            Get
                Return Make(Of BoltHoleCircles)()
            End Get
        End Property

        Public ReadOnly Property CenterLines As CenterLines
            Get
                Return Make(Of CenterLines)()
            End Get
        End Property

        Public ReadOnly Property CenterMarks As CenterMarks
            Get
                Return Make(Of CenterMarks)()
            End Get
        End Property

        Public ReadOnly Property Connectors As Connectors
            Get
                Return Make(Of Connectors)()
            End Get
        End Property

        Public ReadOnly Property CornerAnnotations As CornerAnnotations
            Get
                Return Make(Of CornerAnnotations)()
            End Get
        End Property

        Public ReadOnly Property DatumFrames As DatumFrames
            Get
                Return Make(Of DatumFrames)()
            End Get
        End Property

        Public ReadOnly Property DatumPoints As DatumPoints
            Get
                Return Make(Of DatumPoints)()
            End Get
        End Property

        Public ReadOnly Property DatumTargets As DatumTargets
            Get
                Return Make(Of DatumTargets)()
            End Get
        End Property

        Public ReadOnly Property Dimensions As Dimensions
            Get
                Return Make(Of Dimensions)()
            End Get
        End Property

        Public ReadOnly Property FeatureControlFrames As FeatureControlFrames
            Get
                Return Make(Of FeatureControlFrames)()
            End Get
        End Property

        Public ReadOnly Property Groups As Groups
            Get
                Return Make(Of Groups)()
            End Get
        End Property

        Public ReadOnly Property Leaders As Leaders
            Get
                Return Make(Of Leaders)()
            End Get
        End Property

        Public ReadOnly Property SurfaceFinishSymbols As SurfaceFinishSymbols
            Get
                Return Make(Of SurfaceFinishSymbols)()
            End Get
        End Property

        Public ReadOnly Property Symbols As SolidEdge.Symbols
            Get
                Return Make(Of SolidEdge.Symbols)()
            End Get
        End Property

        Public ReadOnly Property WeldSymbols As WeldSymbols
            Get
                Return Make(Of WeldSymbols)()
            End Get
        End Property
    End Class

    Public Class Block
        Inherits SolidEdge.Part

        Public ReadOnly Property Views As List(Of BlockView)
            Get
                Return Element.Elements("view").Select(Function(view) New BlockView With {.Element = view}).ToList()
            End Get
        End Property
    End Class

    Public Class BlockView : Inherits SolidEdge.Drawing : End Class
    Public Class Sheets : Inherits SolidEdge.Items(Of Sheet) : End Class
    Public Class Blocks : Inherits SolidEdge.Items(Of Block) : End Class
    Public Class BlockLabels : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class BlockOccurrences : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class HoleTables : End Class
    Public Class PartsLists : End Class

End Namespace

Namespace SolidEdgeFrameworkSupport

    Public Enum DimBalloonTypeConstants
        igBalloonCallout = 1
    End Enum

    Public Class Balloons : Inherits SolidEdge.Items(Of SolidEdge.Balloon) : End Class
    Public Class BoltHoleCircles : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class CenterLines : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class CenterMarks : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class Connectors : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class CornerAnnotations : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class DatumFrames : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class DatumPoints : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class DatumTargets : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class Dimensions : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class FeatureControlFrames : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class Groups : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class Leaders : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class SurfaceFinishSymbols : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class TextBoxes : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class WeldSymbols : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class Lines2d : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class Circles2d : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class
    Public Class Arcs2d : Inherits SolidEdge.Items(Of SolidEdge.DraftItem) : End Class

End Namespace
