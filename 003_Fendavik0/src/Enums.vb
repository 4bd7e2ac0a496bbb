Option Explicit On

''' <summary>
''' Editions held in mDemo. 1 (Demo) has no name here; the import tests "mDemo = 0 Or 2 Or 3"
''' are the three values below. 3 is the Basic edition with the demo data limits, 2 the
''' 40-day trial with full features (both limited to 250 imported customers).
''' </summary>
Public Enum DemoTypes
    RealVersion = 0
    demo40daysfull = 2
    demo40daysdata = 3
End Enum

''' <summary>Values of mCurrentSolution / mCurrentSolutionID: 0 = site list (current data), 8 = fleet.</summary>
Public Enum SolutionID
    SITELIST = 0
    FLEET = 8
End Enum

''' <summary>Site categories as ReadSiteCategory returns them: 16 DC, 24 fleet (vehicles), 32 demand.</summary>
Public Enum SiteType
    DC = 16
    FC = 24
    Demand = 32
End Enum

''' <summary>Item indexes of frmMainForm.cbxDisplayOptions.</summary>
Public Enum DisplayOptions
    DataQualityIssues = 6
End Enum
