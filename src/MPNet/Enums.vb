' Declares two enumerations that XmlSerializer maps into the service's XML namespace: one picks a
' map rendering style and the other names the kind of maneuver in a route step.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MPNet
    
    ''' <summary>
    ''' XmlSerializer writes and reads enum members by name, not by number, so renaming a member
    ''' changes the XML text exchanged with the service.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://s.mappoint.net/mappoint-30/")>  _
    Public Enum MapStyle
        DefaultStyle = 0
        Locator = 1
        Terrain = 2
        Road = 3
        Political = 4
        Small = 5
        LocatorBW = 6
        TerrainBW = 7
        RoadBW = 8
        PoliticalBW = 9
        SmallBW = 10
        Comprehensive = 11
        PhysicalFeatures = 12
        Tectonic = 13
        EarthByDay = 14
        EarthByNight = 15
        Ecoregions = 16
        Climate = 17
        TemperatureJanuary = 18
        TemperatureJuly = 19
        PrecipitationJanuary = 20
        PrecipitationJuly = 21
        PrecipitationAnnual = 22
        Languages = 23
        Religions = 24
        PopulationDensity = 25
        Parks = 26
        TimeZones = 27
        Outline = 28
    End Enum
    
    ''' <summary>
    ''' The explicit values fix each member's numeric code, so inserting a member cannot shift the
    ''' others.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://s.mappoint.net/mappoint-30/")>  _
    Public Enum DirectionAction
        Other = 0
        Depart = 1
        Arrive = 2
        TurnLeft = 3
        TurnRight = 4
        BearLeft = 5
        BearRight = 6
        Merge = 7
        ''' <summary>
        ''' Brackets escape the Visual Basic keyword, and the serialized name stays "Continue".
        ''' </summary>
        [Continue] = 8
        TurnBack = 9
        TakeRoundabout = 10
        ConstructionDelay = 11
        ConstructionStop = 12
        NameChange = 13
        LeftLeft = 14
        LeftRight = 15
        RightLeft = 16
        RightRight = 17
        TakeRamp = 18
        TakeRampLeft = 19
        TakeRampRight = 20
        KeepStraight = 21
        KeepLeft = 22
        KeepRight = 23
    End Enum
    
End Namespace
