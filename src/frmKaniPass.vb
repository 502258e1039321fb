Public Class frmKaniPass
    Inherits System.Windows.Forms.Form
End Class
Module basKaniPass
    Public intFreeDay As Integer
    Public strProductID1 As String
    Public strProductID2 As String
    Public intPassHoushiki As Integer
    Public strMemberHP As String
    Public intUserComplet As Integer = -1
    Public intDedbugMode As Integer = 0
End Module
