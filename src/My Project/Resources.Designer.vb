Namespace My.Resources
    ' The images of My Project/Resources.resx; each property loads its image once.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("AV6.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function Image(ByVal name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property walp1() As Global.System.Drawing.Bitmap = Image("walp1")
        Friend ReadOnly Property walp2() As Global.System.Drawing.Bitmap = Image("walp2")
        Friend ReadOnly Property walp5() As Global.System.Drawing.Bitmap = Image("walp5")
        Friend ReadOnly Property walp6() As Global.System.Drawing.Bitmap = Image("walp6")
        Friend ReadOnly Property walp7() As Global.System.Drawing.Bitmap = Image("walp7")
        Friend ReadOnly Property walp8() As Global.System.Drawing.Bitmap = Image("walp8")
        Friend ReadOnly Property tabpgtxt() As Global.System.Drawing.Bitmap = Image("tabpgtxt")
        Friend ReadOnly Property MB__back_m() As Global.System.Drawing.Bitmap = Image("MB__back_m")
        Friend ReadOnly Property MB__back_m_h() As Global.System.Drawing.Bitmap = Image("MB__back_m_h")
        Friend ReadOnly Property MB__forw_m() As Global.System.Drawing.Bitmap = Image("MB__forw_m")
        Friend ReadOnly Property MB__forw_m_h() As Global.System.Drawing.Bitmap = Image("MB__forw_m_h")
        Friend ReadOnly Property MB__loading_m() As Global.System.Drawing.Bitmap = Image("MB__loading_m")
        Friend ReadOnly Property MB__loading_m_h() As Global.System.Drawing.Bitmap = Image("MB__loading_m_h")
        Friend ReadOnly Property MB__plus_m() As Global.System.Drawing.Bitmap = Image("MB__plus_m")
        Friend ReadOnly Property MB__plus_m_h() As Global.System.Drawing.Bitmap = Image("MB__plus_m_h")
        Friend ReadOnly Property MB__search_m() As Global.System.Drawing.Bitmap = Image("MB__search_m")
        Friend ReadOnly Property MB__search_m_h() As Global.System.Drawing.Bitmap = Image("MB__search_m_h")
    End Module
End Namespace
