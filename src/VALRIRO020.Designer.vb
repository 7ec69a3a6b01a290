Partial Class VALRIRO020
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblIPNAM As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnF020099 As System.Windows.Forms.Button
    Friend WithEvents txtF020002 As System.Windows.Forms.TextBox
    Friend WithEvents txtF020003 As System.Windows.Forms.TextBox
    Friend WithEvents tpnF020001 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grdF020020 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnF020092 As System.Windows.Forms.Button
    Friend WithEvents tpnF020012 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tpnF020011 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tpnF020013 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnF020095 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblF020000 As System.Windows.Forms.Label
    Friend WithEvents btnF020081 As System.Windows.Forms.Button
    Friend WithEvents mtxF020001 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnF020096 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblKEYDT As System.Windows.Forms.Label
    Friend WithEvents btnF020097 As System.Windows.Forms.Button
    Friend WithEvents lblF020D01 As System.Windows.Forms.Label
    Friend WithEvents lblF020D11 As System.Windows.Forms.Label
    Friend WithEvents lblF020D12 As System.Windows.Forms.Label
    Friend WithEvents lblF020D13 As System.Windows.Forms.Label
    Friend WithEvents lblF020D14 As System.Windows.Forms.Label
    Friend WithEvents lblF020D02 As System.Windows.Forms.Label
    Friend WithEvents lblF020D03 As System.Windows.Forms.Label
    Friend WithEvents lblF020D04 As System.Windows.Forms.Label
    Friend WithEvents lblF020D31 As System.Windows.Forms.Label
    Friend WithEvents lblF020D32 As System.Windows.Forms.Label
    Friend WithEvents lblF020D33 As System.Windows.Forms.Label
    Friend WithEvents lblF020D34 As System.Windows.Forms.Label
    Friend WithEvents lblF020D41 As System.Windows.Forms.Label
    Friend WithEvents lblF020D51 As System.Windows.Forms.Label
    Friend WithEvents lblF020D61 As System.Windows.Forms.Label
    Friend WithEvents lblF020D42 As System.Windows.Forms.Label
    Friend WithEvents lblF020D52 As System.Windows.Forms.Label
    Friend WithEvents lblF020D62 As System.Windows.Forms.Label
End Class
