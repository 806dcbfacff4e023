' Lets the user choose which PDA programs are shown, using the check boxes in Panel1, whose Tag
' holds each program's name. The constructor ticks boxes from a saved setting string of
' NAME=TRUE/FALSE pairs joined by semicolons. The Exit handler writes the boxes back into that
' same format, so both sides must agree on it. After Exit, callers read the result through
' lstPrograms and sPDAProgramSetting.
Imports POSPDA.PDABase

Namespace PDAGeneralLibrary
Public Class frmProgramManager
    Inherits frmBase

#Region " Declaration "
    Private m_cSettings As New cReadWriteSettings
    Private m_cXtraFunction As New cExtraFunctions
    ''' <summary>
    ''' Rebuilt in the constructor and again on Exit, which replaces any list a caller assigned
    ''' through lstPrograms.
    ''' </summary>
    Private m_lstPrograms As New List(Of tProgramDetails)
    Private m_sPDAProgramSetting As String = ""
#End Region

#Region " Construction "
    Sub New(ByVal psPDAProgramSetting As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        'Get Default Settings 
        m_lstPrograms = New List(Of tProgramDetails)
        Dim cDetails As tProgramDetails

        ' Any failure while reading the controls or the saved string is only shown in a message
        ' box, and the form still opens with whatever boxes were set before the error.
        Try
            For Each oControl As Control In Me.Panel1.Controls
                Dim oCheckBox As CheckBox = CType(oControl, CheckBox)
                If oCheckBox IsNot Nothing Then
                    ' Entries made here are all marked visible, whatever the saved setting says,
                    ' so lstPrograms only reflects the ticks once Exit rebuilds it.
                    cDetails = New tProgramDetails()
                    cDetails.sPrograms = oCheckBox.Tag.ToString()
                    cDetails.bVisible = True
                    m_lstPrograms.Add(cDetails)
                End If
            Next

            ' Get the previous saved setting
            If psPDAProgramSetting <> "" Then
                Dim bProgramStatus As Boolean
                Dim sProgramName As String
                Dim oArraySetting As String()

                ' Each pair is split on '='. The name is matched ignoring case, but the value
                ' counts as true only when it is exactly the upper-case TRUE that btnExit writes.
                ' Names not listed below leave their box unchanged.
                For Each sSetting As String In psPDAProgramSetting.Split(";"c)
                    oArraySetting = sSetting.Split("="c)
                    sProgramName = oArraySetting(0)
                    bProgramStatus = (oArraySetting(1) = "TRUE")

                    Select Case sProgramName.ToUpper
                        Case "STOCKTAKE_PROGRAM"
                            Me.chkStocktakeProgram.Checked = bProgramStatus
                        Case "ITEMLIST_PROGRAM"
                            Me.chkItemListProgram.Checked = bProgramStatus
                        Case "PRICEUPDATER_PROGRAM"
                            Me.chkPriceUpdaterProgram.Checked = bProgramStatus
                        Case "INVOICECHECKOFF_PROGRAM"
                            Me.chkInvoiceCheckOffProgram.Checked = bProgramStatus
                        Case "ORDERCHECKOFF_PROGRAM"
                            Me.chkOrderCheckOffProgram.Checked = bProgramStatus
                        Case "STOCKSPOT_PROGRAM"
                            Me.chkStockSpotProgram.Checked = bProgramStatus
                        Case "MINMAX_PROGRAM"
                            Me.chkMinMaxProgram.Checked = bProgramStatus
                    End Select
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region " Properties "
    Public Property lstPrograms() As List(Of tProgramDetails)
        Get
            Return Me.m_lstPrograms
        End Get

        Set(ByVal Value As List(Of tProgramDetails))
            Me.m_lstPrograms = Value
        End Set
    End Property
    ''' <summary>
    ''' Stays empty until Exit builds it or a caller sets it, because the constructor's argument is
    ''' not stored here.
    ''' </summary>
    Public Property sPDAProgramSetting() As String
        Get
            Return Me.m_sPDAProgramSetting
        End Get

        Set(ByVal Value As String)
            Me.m_sPDAProgramSetting = Value
        End Set
    End Property
#End Region

#Region " Private Methods "
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim cDetails As tProgramDetails
        m_lstPrograms = New List(Of tProgramDetails)

        ' The list, and so the saved string, follow the order of Panel1.Controls.
        For Each oControl As Control In Me.Panel1.Controls
            Dim oCheckBox As CheckBox = CType(oControl, CheckBox)
            cDetails = New tProgramDetails

            cDetails.sPrograms = oCheckBox.Tag.ToString
            cDetails.bVisible = oCheckBox.Checked

            m_lstPrograms.Add(cDetails)
        Next

        Dim i As Integer
        Dim bVisible As Boolean
        Dim sProgram As String

        ' Pairs are joined with ';' and no trailing separator. Boolean.ToString gives True or
        ' False, which is upper-cased to match the constructor's test. For example, a ticked box
        ' tagged Stocktake_Program and an unticked one tagged MinMax_Program give
        ' STOCKTAKE_PROGRAM=TRUE;MINMAX_PROGRAM=FALSE.
        m_sPDAProgramSetting = ""
        For i = 0 To m_lstPrograms.Count - 1
            cDetails = m_lstPrograms.Item(i)
            sProgram = cDetails.sPrograms
            bVisible = cDetails.bVisible

            If m_sPDAProgramSetting = "" Then
                m_sPDAProgramSetting = sProgram.ToUpper & "=" & bVisible.ToString.ToUpper
            Else
                m_sPDAProgramSetting = m_sPDAProgramSetting & ";" & sProgram.ToUpper & "=" & bVisible.ToString.ToUpper
            End If
        Next

        ' The same finished string also stays readable through sPDAProgramSetting.
        m_cXtraFunction.SetPDAProgramSetting(m_sPDAProgramSetting)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
#End Region
End Class
#Region " Class tProgramDetails "
''' <summary>
''' Pairs a program name, taken from a check box Tag, with whether that program is shown.
''' </summary>
Public Class tProgramDetails
    Private m_sPrograms As String
    Private m_bVisible As Boolean

    Public Property sPrograms() As String
        Get
            Return Me.m_sPrograms
        End Get
        Set(ByVal Value As String)
            Me.m_sPrograms = Value
        End Set
    End Property

    Public Property bVisible() As Boolean
        Get
            Return Me.m_bVisible
        End Get
        Set(ByVal Value As Boolean)
            Me.m_bVisible = Value
        End Set
    End Property
End Class
#End Region
End Namespace
