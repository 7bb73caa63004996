''' <summary>
''' Where a ribbon tab of an extension goes (RibbonTabDefine.mPosition holds the number); the
''' default tab of UICreateDefine sits in the add-in main menu, position 7.
''' </summary>
Public Enum eRibbonTabPosition
    AddInMainMenu = 7
End Enum
