Option Strict On
Option Explicit On

Imports System

Namespace My.Language.fr
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module fr
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("myControls.fr", GetType(fr).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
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
        
        Friend ReadOnly Property aistr01() As String
            Get
                Return ResourceManager.GetString("aistr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr02() As String
            Get
                Return ResourceManager.GetString("aistr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr03() As String
            Get
                Return ResourceManager.GetString("aistr03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr04() As String
            Get
                Return ResourceManager.GetString("aistr04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr05() As String
            Get
                Return ResourceManager.GetString("aistr05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr06() As String
            Get
                Return ResourceManager.GetString("aistr06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr07() As String
            Get
                Return ResourceManager.GetString("aistr07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr08() As String
            Get
                Return ResourceManager.GetString("aistr08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr09() As String
            Get
                Return ResourceManager.GetString("aistr09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr10() As String
            Get
                Return ResourceManager.GetString("aistr10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr11() As String
            Get
                Return ResourceManager.GetString("aistr11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr12() As String
            Get
                Return ResourceManager.GetString("aistr12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr13() As String
            Get
                Return ResourceManager.GetString("aistr13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr14() As String
            Get
                Return ResourceManager.GetString("aistr14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr15() As String
            Get
                Return ResourceManager.GetString("aistr15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr16() As String
            Get
                Return ResourceManager.GetString("aistr16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr17() As String
            Get
                Return ResourceManager.GetString("aistr17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr18() As String
            Get
                Return ResourceManager.GetString("aistr18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr19() As String
            Get
                Return ResourceManager.GetString("aistr19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr20() As String
            Get
                Return ResourceManager.GetString("aistr20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr21() As String
            Get
                Return ResourceManager.GetString("aistr21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr22() As String
            Get
                Return ResourceManager.GetString("aistr22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property aistr23() As String
            Get
                Return ResourceManager.GetString("aistr23", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr01() As String
            Get
                Return ResourceManager.GetString("distr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr02() As String
            Get
                Return ResourceManager.GetString("distr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr03() As String
            Get
                Return ResourceManager.GetString("distr03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr04() As String
            Get
                Return ResourceManager.GetString("distr04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr05() As String
            Get
                Return ResourceManager.GetString("distr05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr06() As String
            Get
                Return ResourceManager.GetString("distr06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr07() As String
            Get
                Return ResourceManager.GetString("distr07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr08() As String
            Get
                Return ResourceManager.GetString("distr08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr09() As String
            Get
                Return ResourceManager.GetString("distr09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr10() As String
            Get
                Return ResourceManager.GetString("distr10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr11() As String
            Get
                Return ResourceManager.GetString("distr11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr12() As String
            Get
                Return ResourceManager.GetString("distr12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr13() As String
            Get
                Return ResourceManager.GetString("distr13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr14() As String
            Get
                Return ResourceManager.GetString("distr14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr15() As String
            Get
                Return ResourceManager.GetString("distr15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr16() As String
            Get
                Return ResourceManager.GetString("distr16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr17() As String
            Get
                Return ResourceManager.GetString("distr17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr18() As String
            Get
                Return ResourceManager.GetString("distr18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr19() As String
            Get
                Return ResourceManager.GetString("distr19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property distr20() As String
            Get
                Return ResourceManager.GetString("distr20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr01() As String
            Get
                Return ResourceManager.GetString("mnstr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr02() As String
            Get
                Return ResourceManager.GetString("mnstr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr03() As String
            Get
                Return ResourceManager.GetString("mnstr03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr04() As String
            Get
                Return ResourceManager.GetString("mnstr04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr05() As String
            Get
                Return ResourceManager.GetString("mnstr05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr06() As String
            Get
                Return ResourceManager.GetString("mnstr06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr07() As String
            Get
                Return ResourceManager.GetString("mnstr07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr08() As String
            Get
                Return ResourceManager.GetString("mnstr08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr09() As String
            Get
                Return ResourceManager.GetString("mnstr09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr10() As String
            Get
                Return ResourceManager.GetString("mnstr10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr11() As String
            Get
                Return ResourceManager.GetString("mnstr11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr12() As String
            Get
                Return ResourceManager.GetString("mnstr12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnstr13() As String
            Get
                Return ResourceManager.GetString("mnstr13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property msgstr01() As String
            Get
                Return ResourceManager.GetString("msgstr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property msgstr02() As String
            Get
                Return ResourceManager.GetString("msgstr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr01() As String
            Get
                Return ResourceManager.GetString("psostr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr02() As String
            Get
                Return ResourceManager.GetString("psostr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr03() As String
            Get
                Return ResourceManager.GetString("psostr03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr04() As String
            Get
                Return ResourceManager.GetString("psostr04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr05() As String
            Get
                Return ResourceManager.GetString("psostr05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr06() As String
            Get
                Return ResourceManager.GetString("psostr06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr07() As String
            Get
                Return ResourceManager.GetString("psostr07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr08() As String
            Get
                Return ResourceManager.GetString("psostr08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr09() As String
            Get
                Return ResourceManager.GetString("psostr09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr10() As String
            Get
                Return ResourceManager.GetString("psostr10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr11() As String
            Get
                Return ResourceManager.GetString("psostr11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr12() As String
            Get
                Return ResourceManager.GetString("psostr12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr13() As String
            Get
                Return ResourceManager.GetString("psostr13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr14() As String
            Get
                Return ResourceManager.GetString("psostr14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr15() As String
            Get
                Return ResourceManager.GetString("psostr15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr16() As String
            Get
                Return ResourceManager.GetString("psostr16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr17() As String
            Get
                Return ResourceManager.GetString("psostr17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr18() As String
            Get
                Return ResourceManager.GetString("psostr18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property psostr19() As String
            Get
                Return ResourceManager.GetString("psostr19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property pwrstr01() As String
            Get
                Return ResourceManager.GetString("pwrstr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property pwrstr02() As String
            Get
                Return ResourceManager.GetString("pwrstr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property pwrstr03() As String
            Get
                Return ResourceManager.GetString("pwrstr03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property pwrstr04() As String
            Get
                Return ResourceManager.GetString("pwrstr04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property pwrstr05() As String
            Get
                Return ResourceManager.GetString("pwrstr05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property pwrstr06() As String
            Get
                Return ResourceManager.GetString("pwrstr06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr01() As String
            Get
                Return ResourceManager.GetString("restr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr02() As String
            Get
                Return ResourceManager.GetString("restr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr03() As String
            Get
                Return ResourceManager.GetString("restr03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr04() As String
            Get
                Return ResourceManager.GetString("restr04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr05() As String
            Get
                Return ResourceManager.GetString("restr05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr06() As String
            Get
                Return ResourceManager.GetString("restr06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr07() As String
            Get
                Return ResourceManager.GetString("restr07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property restr08() As String
            Get
                Return ResourceManager.GetString("restr08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr01() As String
            Get
                Return ResourceManager.GetString("rinstr01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr02() As String
            Get
                Return ResourceManager.GetString("rinstr02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr03() As String
            Get
                Return ResourceManager.GetString("rinstr03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr04() As String
            Get
                Return ResourceManager.GetString("rinstr04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr05() As String
            Get
                Return ResourceManager.GetString("rinstr05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr06() As String
            Get
                Return ResourceManager.GetString("rinstr06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr07() As String
            Get
                Return ResourceManager.GetString("rinstr07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr08() As String
            Get
                Return ResourceManager.GetString("rinstr08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr09() As String
            Get
                Return ResourceManager.GetString("rinstr09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr10() As String
            Get
                Return ResourceManager.GetString("rinstr10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr11() As String
            Get
                Return ResourceManager.GetString("rinstr11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr12() As String
            Get
                Return ResourceManager.GetString("rinstr12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr13() As String
            Get
                Return ResourceManager.GetString("rinstr13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr14() As String
            Get
                Return ResourceManager.GetString("rinstr14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr15() As String
            Get
                Return ResourceManager.GetString("rinstr15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr16() As String
            Get
                Return ResourceManager.GetString("rinstr16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr17() As String
            Get
                Return ResourceManager.GetString("rinstr17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rinstr18() As String
            Get
                Return ResourceManager.GetString("rinstr18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property syn01() As String
            Get
                Return ResourceManager.GetString("syn01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property syn02() As String
            Get
                Return ResourceManager.GetString("syn02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property syn03() As String
            Get
                Return ResourceManager.GetString("syn03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr1() As String
            Get
                Return ResourceManager.GetString("systr1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr2() As String
            Get
                Return ResourceManager.GetString("systr2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr3() As String
            Get
                Return ResourceManager.GetString("systr3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr4() As String
            Get
                Return ResourceManager.GetString("systr4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr5() As String
            Get
                Return ResourceManager.GetString("systr5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr6() As String
            Get
                Return ResourceManager.GetString("systr6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr7() As String
            Get
                Return ResourceManager.GetString("systr7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr8() As String
            Get
                Return ResourceManager.GetString("systr8", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property systr9() As String
            Get
                Return ResourceManager.GetString("systr9", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr1() As String
            Get
                Return ResourceManager.GetString("tpstr1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr2() As String
            Get
                Return ResourceManager.GetString("tpstr2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr3() As String
            Get
                Return ResourceManager.GetString("tpstr3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr4() As String
            Get
                Return ResourceManager.GetString("tpstr4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr5() As String
            Get
                Return ResourceManager.GetString("tpstr5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr6() As String
            Get
                Return ResourceManager.GetString("tpstr6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr7() As String
            Get
                Return ResourceManager.GetString("tpstr7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tpstr8() As String
            Get
                Return ResourceManager.GetString("tpstr8", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tsstr1() As String
            Get
                Return ResourceManager.GetString("tsstr1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tsstr2() As String
            Get
                Return ResourceManager.GetString("tsstr2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tsstr3() As String
            Get
                Return ResourceManager.GetString("tsstr3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tsstr4() As String
            Get
                Return ResourceManager.GetString("tsstr4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tsstr5() As String
            Get
                Return ResourceManager.GetString("tsstr5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tsstr6() As String
            Get
                Return ResourceManager.GetString("tsstr6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tsstr7() As String
            Get
                Return ResourceManager.GetString("tsstr7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property urstr1() As String
            Get
                Return ResourceManager.GetString("urstr1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property urstr2() As String
            Get
                Return ResourceManager.GetString("urstr2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property urstr3() As String
            Get
                Return ResourceManager.GetString("urstr3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property urstr4() As String
            Get
                Return ResourceManager.GetString("urstr4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property urstr5() As String
            Get
                Return ResourceManager.GetString("urstr5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property urstr6() As String
            Get
                Return ResourceManager.GetString("urstr6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work1() As String
            Get
                Return ResourceManager.GetString("work1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work2() As String
            Get
                Return ResourceManager.GetString("work2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work3() As String
            Get
                Return ResourceManager.GetString("work3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work4() As String
            Get
                Return ResourceManager.GetString("work4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work5() As String
            Get
                Return ResourceManager.GetString("work5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work6() As String
            Get
                Return ResourceManager.GetString("work6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work7() As String
            Get
                Return ResourceManager.GetString("work7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property work8() As String
            Get
                Return ResourceManager.GetString("work8", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
