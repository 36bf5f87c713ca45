Option Strict On
Option Explicit On

'''<summary>
'''  Classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
'''</summary>
Public Class Ressources
    
    Private Shared mResourceManager As Global.System.Resources.ResourceManager
    
    Public Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
    '''</summary>
    Private Shared Function ObtenirRM() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(mResourceManager, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalsaRio.Ressources", GetType(Ressources).Assembly)
            mResourceManager = temp
        End If
        Return mResourceManager
    End Function
    
    Public Shared Function ObtenirIcon(ByVal Nom As String) As System.Drawing.Icon
        Return CType(ObtenirRM.GetObject(Nom),Global.System.Drawing.Icon)
    End Function
    
    Public Shared Function ObtenirBitmap(ByVal Nom As String) As System.Drawing.Bitmap
        Return CType(ObtenirRM.GetObject(Nom),Global.System.Drawing.Bitmap)
    End Function
    
    Public Shared Function ObtenirString(ByVal Nom As String) As String
        Return ObtenirRM.GetString(Nom)
    End Function
End Class
