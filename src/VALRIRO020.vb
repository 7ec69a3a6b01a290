Partial Friend Class VALRIRO020
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The class itself is Friend, so making this field Public gives no wider reach than Friend.
    ''' Without WithEvents, no Handles clause can bind to ToolTip1's events; a handler would have to
    ''' be attached with AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

#Region "Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    ''' Shared, so one value serves every instance of VALRIRO020 in the application domain rather than
    ''' one per form. It holds Nothing until something assigns it, and it is not per-thread, so code
    ''' on any thread sees the same reference.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As VALRIRO020
    ''' <summary>
    ''' Also Shared across all instances. A Boolean field starts as False, so it reads False until
    ''' code sets it.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
#End Region
End Class
