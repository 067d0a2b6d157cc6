Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("pmPDFReports.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Back to the parent report ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_BACK_TO_PARENT_REPORT() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_BACK_TO_PARENT_REPORT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Backward ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_BACKWARD() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_BACKWARD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Cancel ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_CANCEL() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_CANCEL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Continuous view of pages ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_CONTINUOUS_VIEW() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_CONTINUOUS_VIEW", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Copy ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_COPY() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_COPY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Current page: ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_CURRENT_PAGE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_CURRENT_PAGE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Find ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_FIND() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_FIND", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die First page ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_FIRST_PAGE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_FIRST_PAGE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Fit page ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_FIT_PAGE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_FIT_PAGE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Fit width ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_FIT_WIDTH() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_FIT_WIDTH", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Forward ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_FORWARD() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_FORWARD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Galley Mode ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_GALLEY_MODE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_GALLEY_MODE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Last page ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_LAST_PAGE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_LAST_PAGE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Next Page ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_NEXT_PAGE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_NEXT_PAGE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Pan Mode ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_PAN_MODE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_PAN_MODE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Previous Page ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_PREVIOUS_PAGE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_PREVIOUS_PAGE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Print ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_PRINT() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_PRINT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Refresh ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_REFRESH() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_REFRESH", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Save A Copy ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_SAVE_A_COPY() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_SAVE_A_COPY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Selection Mode ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_SELECTION_MODE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_SELECTION_MODE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Single page view ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_SINGLE_PAGE_VIEW() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_SINGLE_PAGE_VIEW", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Snapshot Mode ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_SNAPSHOT_MODE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_SNAPSHOT_MODE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Touch Mode ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_TOUCH_MODE() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_TOUCH_MODE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Zoom In ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_ZOOM_IN() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_ZOOM_IN", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Zoom Out ähnelt.
        '''</summary>
        Friend ReadOnly Property TOOLTIP_ZOOM_OUT() As String
            Get
                Return ResourceManager.GetString("TOOLTIP_ZOOM_OUT", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
