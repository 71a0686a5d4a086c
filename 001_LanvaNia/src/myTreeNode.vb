Public Enum TreeNodeType
    Project = 1
    Simulation = 2
    Run = 3
End Enum

''' <summary>
''' A node of the project tree. Project and simulation nodes have RunID 0, the project node also
''' SimulationID 0.
''' </summary>
Public Class myTreeNode
    Inherits TreeNode

    Public TreeType As TreeNodeType
    Public SimulationID As Integer
    Public RunID As Integer

    Public Sub New(ByVal lTreeType As Integer, ByVal lSimulationID As Integer, ByVal lRunID As Integer, ByVal lText As String)
        MyBase.New(lText)
        TreeType = CType(lTreeType, TreeNodeType)
        SimulationID = lSimulationID
        RunID = lRunID
        ImageIndex = lTreeType - 1
        SelectedImageIndex = lTreeType - 1
    End Sub

End Class
