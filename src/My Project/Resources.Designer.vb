Namespace My.Resources

    ''' <summary>
    ''' The strongly typed resources of Resources.resx.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("EasyZC8TC.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Private Function GetString(ByVal name As String) As String
            Return ResourceManager.GetString(name, Culture)
        End Function

        Friend ReadOnly Property Aggiornamento() As String
            Get
                Return GetString("Aggiornamento")
            End Get
        End Property

        Friend ReadOnly Property Annulla() As String
            Get
                Return GetString("Annulla")
            End Get
        End Property

        Friend ReadOnly Property CambioParModbus() As String
            Get
                Return GetString("CambioParModbus")
            End Get
        End Property

        Friend ReadOnly Property ConnessoaZ() As String
            Get
                Return GetString("ConnessoaZ")
            End Get
        End Property

        Friend ReadOnly Property ErrLoadFile() As String
            Get
                Return GetString("ErrLoadFile")
            End Get
        End Property

        Friend ReadOnly Property ErrLoadFileDef() As String
            Get
                Return GetString("ErrLoadFileDef")
            End Get
        End Property

        Friend ReadOnly Property ErrSaveFile() As String
            Get
                Return GetString("ErrSaveFile")
            End Get
        End Property

        Friend ReadOnly Property FinePrg() As String
            Get
                Return GetString("FinePrg")
            End Get
        End Property

        Friend ReadOnly Property FwError() As String
            Get
                Return GetString("FwError")
            End Get
        End Property

        Friend ReadOnly Property HelpFile() As String
            Get
                Return GetString("HelpFile")
            End Get
        End Property

        Friend ReadOnly Property Lingua() As String
            Get
                Return GetString("Lingua")
            End Get
        End Property

        Friend ReadOnly Property NonConnessoaZ() As String
            Get
                Return GetString("NonConnessoaZ")
            End Get
        End Property

        Friend ReadOnly Property NonTrovatoZ() As String
            Get
                Return GetString("NonTrovatoZ")
            End Get
        End Property

        Friend ReadOnly Property ReadErr() As String
            Get
                Return GetString("ReadErr")
            End Get
        End Property

        Friend ReadOnly Property ReadOk() As String
            Get
                Return GetString("ReadOk")
            End Get
        End Property

        Friend ReadOnly Property SelLoadFile() As String
            Get
                Return GetString("SelLoadFile")
            End Get
        End Property

        Friend ReadOnly Property SelSaveFile() As String
            Get
                Return GetString("SelSaveFile")
            End Get
        End Property

        Friend ReadOnly Property SendErr() As String
            Get
                Return GetString("SendErr")
            End Get
        End Property

        Friend ReadOnly Property SendOk() As String
            Get
                Return GetString("SendOk")
            End Get
        End Property

        Friend ReadOnly Property StConnesso() As String
            Get
                Return GetString("StConnesso")
            End Get
        End Property

        Friend ReadOnly Property StNonConnesso() As String
            Get
                Return GetString("StNonConnesso")
            End Get
        End Property

        Friend ReadOnly Property WorkDir() As String
            Get
                Return GetString("WorkDir")
            End Get
        End Property

        Friend ReadOnly Property avvertimentoRestart() As String
            Get
                Return GetString("avvertimentoRestart")
            End Get
        End Property

        Friend ReadOnly Property impostaAddrModbus1() As String
            Get
                Return GetString("impostaAddrModbus1")
            End Get
        End Property

        Friend ReadOnly Property nuovaVersione() As String
            Get
                Return GetString("nuovaVersione")
            End Get
        End Property

        Friend ReadOnly Property versioneAggiornata() As String
            Get
                Return GetString("versioneAggiornata")
            End Get
        End Property

        Friend ReadOnly Property led_acceso() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("led_acceso", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property led_spento() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("led_spento", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
