Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports ChromShared.General
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

<ProgId("VALDETOR380.FormFarm"), ToolboxBitmap(GetType(FormFarm), "FormFarm.ToolboxBitmap")> Public Class FormFarm

    Private Const strHelpFile As String = "chmlibref" 'Help file name
    Private Const strHelpWin As String = "ref"      'Window to open in help file
    Private Const lHelpID As Integer = 17           'Help topic ID
    Private Const sPreProgID As String = "VALDETOR380"  ' ProgID of the OCX container

    'Flowsheet Sheet's current control context and application
    Private m_ControlContext As Object
    Private oSim As Object
    Private oApp As Object
    Private oFlow As Object

    Private bMatched As Boolean      'TRUE if a form matched the current Block/Stream
    Private sMatched As String       'Names of form that matched the current Block/Stream
    ''' <summary>
    ''' This must equal the last row filled in UserControl_Initialize, or rows past it are never
    ''' checked.
    ''' </summary>
    Private Const lNumForms As Integer = 34 'Set this to the total number of forms in this OCX
    Private sFormNames(lNumForms, 2) As String  'Form names/TypeNames that should appear together

    ' Public interface that allows the ControlContainer property to be set
    Public Property ControlContext() As Object
        Get
            Return m_ControlContext
        End Get
        Set(ByVal NewContext As Object)

            ' A non-Nothing context loads the application, simulation and flowsheet and runs
            ' UserControl_Show. Nothing releases them.
            m_ControlContext = NewContext
            'Access the control context. If form is instantiated in flowsheet
            If m_ControlContext IsNot Nothing Then
                'Get the chromatography simulation that is loaded
                oApp = m_ControlContext.Application
                oSim = oApp.Simulation
                oFlow = oSim.Flowsheet

                UserControl_Show()
            Else
                'Release object variables if form is used in the Configure form mode
                oApp = Nothing
                oSim = Nothing
                oFlow = Nothing
            End If
        End Set
    End Property

    Private Sub cmdBlock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBlock.Click
        Dim Index As Short = cmdBlock.GetIndex(eventSender)

        ' A name not found in the flowsheet leaves oBlock as Nothing. The member calls that follow
        ' then fail and are skipped, and no form is matched.
        On Error Resume Next

        bMatched = False
        sMatched = ""

        Dim oBlock As Object

        If Not (ControlContext Is Nothing) Then
            Dim sName As String
            ' SelectedIndex is -1 when the user typed a name instead of picking one, so the typed
            ' text is used.
            If cboBlock(Index).SelectedIndex < 0 Then
                sName = cboBlock(Index).Text
            Else
                sName = VB6.GetItemString(cboBlock(Index), cboBlock(Index).SelectedIndex)
            End If

            ' Combo 0 lists blocks and combo 1 lists streams, matching their labels.
            Select Case Index
                Case 0
                    oBlock = oFlow.Blocks(sName)
                Case 1
                    oBlock = oFlow.Streams(sName)
                Case Else
                    Exit Sub
            End Select

            With stbMain.Items("NameLabel")
                .Text = oBlock.GetPath 'Reference current Block/Stream
                ' One extra "W" of width pads the label so the text isn't clipped at the border.
                .Width = CInt(TextWidth(.Text) + TextWidth("W"))
                .ToolTipText = .Text
            End With

            'Update the type
            With stbMain.Items("Type")
                .Text = oBlock.TypeName 'Set type and prompt variables
                .Width = CInt(TextWidth(.Text) + TextWidth("W"))
                .ToolTipText = .Text
            End With

            ShowForm(oBlock)
        End If

        'Destroy our reference to the object
        oBlock = Nothing
        ' After Open the chooser frame is hidden. The "no form" label appears only when ShowForm
        ' matched nothing.
        fraMain.Visible = False
        If Not (bMatched = True And sMatched <> "") Then
            lblMain.Visible = True
        End If

    End Sub

    Private Sub tbrMain_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Form.Click, AllVar.Click, Copy.Click, Print.Click, Help.Click
        Dim ButtonItem As ToolStripItem = CType(eventSender, ToolStripItem)

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Select Case ButtonItem.Name
            Case "Form"


            Case "AllVar"

                ' With no wildcard and Option Compare Text this is a case-insensitive equality
                ' with "flowsheet".
                If ControlContext.TypeName Like "flowsheet" Then
                    oSim.LaunchFormView("LocalVariables")
                Else
                    'This will work for streams too
                    oSim.LaunchFormView(ControlContext.GetPath & ".AllVariables")
                End If


            Case "Copy"

                ' Lets pending paints and the toolbar redraw finish before the window image is
                ' taken.
                Application.DoEvents()
                CopyWindow(Me.Handle.ToInt32)

            Case "Print"

                Application.DoEvents()
                'Print module does not really print columns - only prints as GIF
                ChromShared.PrintHelper.PrintWindow(Me.Handle.ToInt32)

            Case "Help"

                If bMatched = True And sMatched <> "" Then
                    ' sMatched names the child control of the page now shown. Its own help is
                    ' preferred over the library topic.
                    CType(Me.Controls.Item(sMatched), UserControlBase).OpenHelp()
                Else
                    CallHelp2(ControlContext, strHelpFile, lHelpID, strHelpWin)
                End If

        End Select

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SetControlsVisibility(ByVal ButtonMenu As ToolStripItem)

        ' Only items under the Forms split button switch pages.
        If ButtonMenu.OwnerItem.Name = "Form" Then

            Dim sMenu As ToolStripMenuItem
            Dim tmpCtrl As Control
            Dim sbutton As ToolStripSplitButton

            sbutton = Me.tbrMain.Items.Item("Form")

            ' Every drop-down entry must be a ToolStripMenuItem; any other item type in the list
            ' would fail this loop's cast.
            For Each sMenu In sbutton.DropDownItems
                If sMenu.Tag = "Visible" Then
                    ' The string indexer returns Nothing when no child has that Name, so menu
                    ' items with no loaded form are skipped.
                    tmpCtrl = Me.Controls(sMenu.Name)
                    If Not tmpCtrl Is Nothing Then
                        If tmpCtrl.Visible Then
                            tmpCtrl.Visible = False
                        End If
                    End If
                End If
            Next

            'hide property page and show the correct
            ' one in control container
            tmpCtrl = Me.Controls(ButtonMenu.Name)
            sMatched = ButtonMenu.Name

            If tmpCtrl.Visible = False Then tmpCtrl.Visible = True
            tmpCtrl.BringToFront()
            stbMain.BringToFront()

        End If

    End Sub

    Private Sub tbrMain_ButtonMenuClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chrom_CCCSep.Click, Chrom_CCCSep2.Click, IonX_CCCSep2.Click, Chrom_Carousel.Click, IonX_Carousel.Click, Chrom_Layer.Click, Chrom_Layer2.Click, IonX_Layer2.Click, Chrom_CCCSep2Stream.Click, Chrom_CarouselStream.Click, TriTContainer.Click

        Dim ButtonMenu As ToolStripItem = CType(eventSender, ToolStripItem)
        Dim tmpCtrl As Control

        'Display the right propertypage
        SetControlsVisibility(ButtonMenu)
        tmpCtrl = Me.Controls(ButtonMenu.Name)
        ' The window is resized only while the window three parents up is not maximized. Its
        ' height is toolbar plus page plus status bar; with a 250-pixel page that is 40 + 250 + 25
        ' = 315.
        If IsZoomed(GetParent(GetParent(GetParent(Handle.ToInt32)))) = 0 Then
            FitOCXWin(GetParent(Handle.ToInt32), tmpCtrl.Width, tbrMain.Height + tmpCtrl.Height + stbMain.Height)
        End If

    End Sub


    Private Sub UserControl_Initialize()

        ' Rows run 1 to lNumForms, and row 0 and column 0 are never used. Column 1 is the form
        ' class and menu item name. Column 2 lists type names joined by "|", though matching is by
        ' substring, so the separator is never parsed.
        sFormNames(1, 1) = "Chrom_CarouselStream"
        sFormNames(1, 2) = "chrom_r_carousel"
        sFormNames(2, 1) = "Chrom_CCCSep2Stream"
        sFormNames(2, 2) = "chrom_ccc_separator2"
        sFormNames(3, 1) = "Chrom_Connect2"
        sFormNames(3, 2) = "chrom_Material_Connection|chrom_r_Material_Connection"
        sFormNames(4, 1) = "Chrom_Heater"
        sFormNames(4, 2) = "chrom_heater|chrom_r_heater"
        sFormNames(5, 1) = "Chrom_Node"
        sFormNames(5, 2) = "chrom_r_node|ionx_r_node"
        sFormNames(6, 1) = "Chrom_Sep"
        sFormNames(6, 2) = "chrom_sep"
        sFormNames(7, 1) = "AdOutConn"
        sFormNames(7, 2) = "chrom_to_dynamics"
        sFormNames(8, 1) = "AdInConn"
        sFormNames(8, 2) = "dynamics_to_chrom"
        sFormNames(9, 1) = "IonX_Carousel"
        sFormNames(9, 2) = "ionx_r_carousel"
        sFormNames(10, 1) = "Chrom_Carousel"
        sFormNames(10, 2) = "chrom_r_carousel"
        sFormNames(11, 1) = "IonX_CCCSep2"
        sFormNames(11, 2) = "ionx_ccc_separator"
        sFormNames(12, 1) = "Chrom_Select"
        sFormNames(12, 2) = "chrom_r_select|ionx_r_select"
        sFormNames(13, 1) = "Chrom_CCCSep2"
        sFormNames(13, 2) = "chrom_ccc_separator2"
        sFormNames(14, 1) = "Chrom_Layer2"
        sFormNames(14, 2) = "chrom_r_column|chrom_ccc_separator2|chrom_r_carousel"
        sFormNames(15, 1) = "IonX_Layer2"
        sFormNames(15, 2) = "ionx_r_column|ionx_ccc_separator|ionx_r_carousel"
        sFormNames(16, 1) = "Pulse_Test"
        sFormNames(16, 2) = "Model_Pulse"
        sFormNames(17, 1) = "TriTContainer"
        sFormNames(17, 2) = "chrom_ccc_separator2"
        sFormNames(18, 1) = "Chrom_Connect"
        sFormNames(18, 2) = "ionx_material_connection|ionx_r_material_connection"
        sFormNames(19, 1) = "Chrom_InletSelect"
        sFormNames(19, 2) = "chrom_inlet_select|ionx_inlet_select"
        sFormNames(20, 1) = "Chrom_OutletSelect"
        sFormNames(20, 2) = "chrom_outlet_select|ionx_outlet_select"
        sFormNames(21, 1) = "Chrom_Interaction"
        sFormNames(21, 2) = "chrom_interaction|ionx_interaction"
        sFormNames(22, 1) = "Chrom_Tank"
        sFormNames(22, 2) = "chrom_open_tank|ionx_open_tank|chrom_r_tank|ionx_r_tank"
        sFormNames(23, 1) = "Chrom_Valve"
        sFormNames(23, 2) = "chrom_valve|ionx_valve|chrom_r_valve|ionx_r_valve"
        sFormNames(24, 1) = "Chrom_MultiInject"
        sFormNames(24, 2) = "chrom_multi_inject"
        sFormNames(25, 1) = "Chrom_Split"
        sFormNames(25, 2) = "chrom_splitter|ionx_splitter"
        sFormNames(26, 1) = "Chrom_Mixer"
        sFormNames(26, 2) = "chrom_mixer|ionx_mixer"
        sFormNames(27, 1) = "Chrom_Pump"
        sFormNames(27, 2) = "chrom_pump|ionx_pump|chrom_tmb_pump|ionx_tmb_pump|chrom_r_pump|ionx_r_pump"
        sFormNames(28, 1) = "Static_Isotherm"
        sFormNames(28, 2) = "static_isotherm"
        sFormNames(29, 1) = "Chrom_Layer"
        sFormNames(29, 2) = "chrom_column|ionx_column|chrom_ccc_separator"
        sFormNames(30, 1) = "Chrom_InjectFeed"
        sFormNames(30, 2) = "chrom_injection_feed|ionx_injection_feed"
        sFormNames(31, 1) = "Chrom_FeedProd"
        sFormNames(31, 2) = "chrom_feed|chrom_r_feed|ionx_feed|ionx_r_feed|chrom_product|chrom_r_product|ionx_product|ionx_r_product"
        sFormNames(32, 1) = "Chrom_CCCSep"
        sFormNames(32, 2) = "chrom_ccc_separator"
        sFormNames(33, 1) = "Chrom_Fractionator"
        sFormNames(33, 2) = "chrom_r_fractionator|ionx_r_fractionator"
        sFormNames(34, 1) = "Static_Isotherm2"
        sFormNames(34, 2) = "static_isotherm2"

        bMatched = False
        sMatched = ""


    End Sub

    Private Sub UserControl_Show()

        'Ensure that the UserControl_Show sub is only executed once
        If bUserControl_Show_Done Then Exit Sub

        If ControlContext Is Nothing Then Exit Sub

        'Access the control context. Code that runs in the context of a flowsheet Sheet
        On Error Resume Next

        Dim lngOCXhWnd As Integer
        Dim oForm As Object

        lngOCXhWnd = GetOCXWhWnd(Me.Handle.ToInt32)

        SetWindowText(lngOCXhWnd, "Configure Form")
        Application.DoEvents()

        bMatched = False
        sMatched = ""

        If ControlContext IsNot Nothing Then
            With stbMain.Items("NameLabel")
                .Text = ControlContext.GetPath
                .Width = CInt(TextWidth(.Text) + TextWidth(" "))
                .ToolTipText = .Text
            End With

            With stbMain.Items("Type")
                .Text = ControlContext.TypeName
                .Width = CInt(TextWidth(.Text) + TextWidth(" "))
                .ToolTipText = .Text
            End With

            ShowForm(ControlContext)

            ' The flag is set only once a context exists. A VisibleChanged before ControlContext
            ' is assigned exits early and the load runs later, and the setter plus VisibleChanged
            ' can't load the forms twice.
            Me.bUserControl_Show_Done = True

        End If

        Application.DoEvents()

        'this lblMain.visible = true and fraMain.visible = true are mutually exclusive
        'if bMatched = false, then  the above ShowForm design routine did not find
        ' a property page to display

        If Not (bMatched = True And sMatched <> "") Then
            ' The block and stream chooser is offered only on a flowsheet. Any other unmatched
            ' context just shows the "no form" label.
            If ControlContext.TypeName Like "flowsheet" Then
                cboBlock(0).Items.Clear()
                For Each oForm In oFlow.Blocks
                    cboBlock(0).Items.Add(oForm.GetPath)
                Next
                ' The first path is preselected. An empty list disables that row so Open can't be
                ' pressed with no name.
                If cboBlock(0).Items.Count > 0 Then
                    cboBlock(0).Text = VB6.GetItemString(cboBlock(0), 0)
                Else
                    lblBlock(0).Enabled = False
                    cboBlock(0).Enabled = False
                    cmdBlock(0).Enabled = False
                End If

                cboBlock(1).Items.Clear()
                For Each oForm In oFlow.Streams
                    cboBlock(1).Items.Add(oForm.GetPath)
                Next
                If cboBlock(1).Items.Count > 0 Then
                    cboBlock(1).Text = VB6.GetItemString(cboBlock(1), 0)
                Else
                    lblBlock(1).Enabled = False
                    cboBlock(1).Enabled = False
                    cmdBlock(1).Enabled = False
                End If

                'At least one of the controls should be enabled
                If cboBlock(0).Enabled = True Or cboBlock(1).Enabled = True Then
                    fraMain.Visible = True
                Else
                    lblMain.Visible = True
                End If

                Application.DoEvents()

            Else
                lblMain.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs from Dispose, dropping the simulation references before the component list is disposed.
    ''' </summary>
    Private Sub UserControl_Terminate()

        oFlow = Nothing
        oSim = Nothing
        oApp = Nothing

    End Sub

    Private Sub ShowForm(ByVal oContext As Object)

        Dim oDlg As Object
        Dim i As Integer
        Dim [iN] As Integer
        Dim sMenu As ToolStripMenuItem
        Dim lngOCXhWnd As Integer
        Dim sName As String
        Dim sbutton As ToolStripSplitButton

        Try

            ' The Forms menu starts hidden on every load and is shown again only for ccc_sep and
            ' carousel types that load more than one form.
            sbutton = Me.tbrMain.Items.Item("Form")
            'Turn off menu
            sbutton.Visible = False

            bMatched = False
            sMatched = ""

            [iN] = 0
            sName = oContext.TypeName

            For i = 1 To lNumForms


                ' Like under Option Compare Text is a case-insensitive substring test, so a type
                ' also matches rows that merely contain its name. For example,
                ' "chrom_ccc_separator" hits rows 2, 13, 14, 17, 29 and 32, and the exclusion
                ' below leaves only Chrom_Layer and Chrom_CCCSep, so iN ends at 2.
                If sFormNames(i, 2) Like "*" & oContext.TypeName & "*" Then
                    'Get all form names for this control context

                    If oContext.TypeName Like "*ccc_separator" AndAlso (Not (sFormNames(i, 1) <> "Chrom_Layer2" _
                        AndAlso sFormNames(i, 1) <> "Chrom_CCCSep2" AndAlso sFormNames(i, 1) <> "Chrom_CCCSep2Stream") OrElse sFormNames(i, 1) = "TriTContainer") Then
                        'don't show these forms for the OCX for these forms type, but show all forms for "chrom_r/ionx_ccc_sep2"
                    ElseIf (oContext.TypeName Like ("*Static_Isotherm2") AndAlso sFormNames(i, 1) = "Static_Isotherm") Or (oContext.TypeName Like "*" & "Static_Isotherm" AndAlso sFormNames(i, 1) = "Static_Isotherm2") Then
                        'don't show the param pairs tab on the "normal" isotherm form
                    Else

                        ' iN counts every form loaded for this context, but oDlg keeps only the
                        ' last one, so the iN = 1 branch shows exactly that form.
                        [iN] = [iN] + 1

                        bMatched = True
                        sMatched = sFormNames(i, 1)

                        'Execute run-time load and initialize of form associated with this
                        Dim Assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
                        ' The class must be named exactly as column 1 and live directly under the
                        ' assembly's root namespace. Otherwise GetType returns Nothing,
                        ' CreateInstance throws, and the Catch below reports it.
                        oDlg = Activator.CreateInstance(Assem.GetType(Assem.GetName().Name & "." & sFormNames(i, 1)))
                        ' Controls(name) lookups elsewhere go by the control's Name, not this
                        ' Text, so each form's Name must equal its column-1 entry.
                        oDlg.Text = sFormNames(i, 1)

                        oDlg.AutoScaleMode = Windows.Forms.AutoScaleMode.None

                        Me.Controls.Add(oDlg)
                        oDlg.ControlContext = oContext
                        oDlg.Visible = False

                        ' The form is placed at the client's left edge just below the toolbar and
                        ' keeps its own size.
                        oDlg.SetBounds(Me.ClientRectangle.Left, Me.ClientRectangle.Top + tbrMain.Height, oDlg.Width, oDlg.Height)

                        For Each sMenu In sbutton.DropDownItems
                            ' Menu names hold no wildcard characters, so this is a
                            ' case-insensitive equality. The "Visible" tag, not the Visible
                            ' property, is what SetControlsVisibility and Form_ButtonClick use to
                            ' know a form was loaded.
                            If sFormNames(i, 1) Like sMenu.Name Then
                                sMenu.Visible = True
                                sMenu.Tag = "Visible"
                            End If
                        Next
                    End If

                End If

            Next i

            If [iN] > 0 Then
                lngOCXhWnd = GetOCXWhWnd(Me.Handle.ToInt32)
                SetWindowText(lngOCXhWnd, "Configure Block/Stream " & oContext.GetPath)
            End If

            If [iN] = 1 Then

                'Display page

                Application.DoEvents() 'LOAD FORM A DOEVENTS SHOWS FORM SCROLLBAR

                'bring it to visible
                oDlg.Visible = True

            ElseIf [iN] > 1 Then
                'set the initial display

                If oContext.TypeName Like "*ccc_sep*" Then
                    'set the common column property page to the default
                    If Not tbrMain.Items.Item("Form").Visible Then
                        tbrMain.Items.Item("Form").Visible = True
                    End If
                    ' The first letter tells chrom_ types ("c") from ionx_ types ("i"). A trailing
                    ' "2" marks the separator2 variant.
                    If Strings.Left(oContext.TypeName, 1) Like "c" Then
                        'This is a column
                        If Not (Strings.Right(oContext.TypeName, 1) Like "2") Then
                            'Originally designed for chrom_ccc_separator with the following mapping:
                            'chrom_inlet_select uses chrom_column icon
                            'chrom_ccc_separator uses chrom_column icon
                            'chrom_ccc_separator2 uses chrom_ccc_separator2 icon
                            'chrom_r_carousel uses chrom_r_carousel icon

                            'This is a column that connects to a carousel (use same minicon)
                            'This is a column that connects to a cc column
                            sMatched = "Chrom_CCCSep"
                        Else
                            'This is a column that connects to an inject
                            sMatched = "Chrom_CCCSep2"
                        End If
                    ElseIf Strings.Left(oContext.TypeName, 1) Like "i" Then
                        'This is an ionx_column that does not connect to carousel (use same minicon)
                        sMatched = "IonX_CCCSep2"
                    End If

                ElseIf oContext.TypeName Like "*_carousel" Then
                    'set the common column property page to the default
                    If Not tbrMain.Items.Item("Form").Visible Then
                        tbrMain.Items.Item("Form").Visible = True
                    End If
                    bMatched = True 'This will override the last assignment
                    'This is a carousel
                    If Strings.Left(oContext.TypeName, 1) Like "c" Then
                        'This is a column that connects to a carousel (use same minicon)
                        sMatched = "Chrom_Carousel"
                    ElseIf Strings.Left(oContext.TypeName, 1) Like "i" Then
                        'This is an ionx_column that does not connect to carousel (use same minicon)
                        sMatched = "IonX_Carousel"
                    End If

                End If

                If tbrMain.Items.Item("Form").Visible Then
                    ' the menu id CCCSep menu - this menu is special since it contains several items that
                    'show the same property page, just in different modes
                    ' the generic code above that set the toolbar button name
                    ' does not work on this one property page.  So we have a special check.
                    ' The special check looks for the default sMatched property page
                    ' and shows the related name in the menu that needs to be displayed on the
                    ' default property page.

                    ' hide the other property page OCXs except the one that matched the Block/Stream
                    For i = 0 To sbutton.DropDownItems.Count - 1
                        ' SetControlsVisibility overwrites sMatched with this item's name, so the
                        ' page finally shown is the first tagged item in drop-down order. The
                        ' sMatched values chosen above only stand when no item is tagged.
                        If sbutton.DropDownItems.Item(i).Tag = "Visible" Then
                            SetControlsVisibility(sbutton.DropDownItems.Item(i))
                            Exit For
                        End If
                    Next
                End If

            End If

            Exit Sub

        Catch ex As Exception
            'Exceptions occur when an attempt is made to set the focus to a property page
            'that is not visible.  An errors generates because the form did not get
            'an WM_onActivate event.

            MsgBox(ex.ToString)
            DisplayError("ShowForm")
        End Try

    End Sub

    Private Function TextWidth(ByVal Str As String) As Single

        Using g As Graphics = CreateGraphics()
            Return g.MeasureString(Str, Font).Width
        End Using

    End Function

    Private mOCXhWnd As Integer
    Public Property OCXhWnd() As Integer
        Get
            Return mOCXhWnd
        End Get
        Set(ByVal value As Integer)
            mOCXhWnd = value
        End Set
    End Property


    Private bUserControl_Show_Done As Boolean

    Private Sub FormFarm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If (Me.Visible = True) Then
            UserControl_Show()
        End If
    End Sub

    Private Sub Form_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form.ButtonClick
        Dim sbutton As ToolStripSplitButton
        sbutton = Me.tbrMain.Items.Item("Form")
        ' The first item tagged "Visible" is a form that was actually loaded for this context.
        If (sbutton.DropDownItems.Count > 0) Then 'Show first item on drop down list

            Dim i As Integer
            Dim tmpCtrl As Control
            For i = 0 To sbutton.DropDownItems.Count - 1 'Show first work item on drop down list
                If (sbutton.DropDownItems.Item(i).Tag = "Visible") Then
                    Dim tb As ToolStripItem = sbutton.DropDownItems.Item(i)
                    SetControlsVisibility(tb)
                    tmpCtrl = Me.Controls(tb.Name)
                    FitOCXWin(GetParent(Handle.ToInt32), tmpCtrl.Width, tbrMain.Height + tmpCtrl.Height + stbMain.Height)
                    Exit For
                End If
            Next
        End If

    End Sub


    Private Sub FormFarm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        If (Me.Handle = 0) Then Exit Sub
        If (String.IsNullOrEmpty(sMatched)) = False Then
            Dim tmpCtrl As Control = Me.Controls.Item(sMatched)
            If tmpCtrl.Visible = False Then tmpCtrl.Visible = True
            tmpCtrl.BringToFront()
            stbMain.BringToFront()
            FitOCXWin(GetParent(Handle.ToInt32), tmpCtrl.Width, tbrMain.Height + tmpCtrl.Height + stbMain.Height)
            ' mOCXhWnd is set only through the OCXhWnd property and stays 0 until the host assigns
            ' it.
            SetWindowText(mOCXhWnd, "Configure Block/Stream " & ControlContext.GetPath)
            ' The handler detaches after the first size change that finds a matched page, so later
            ' resizes don't refit the window. While sMatched is empty it stays attached and
            ' retries.
            RemoveHandler Me.SizeChanged, AddressOf FormFarm_SizeChanged
        End If

    End Sub
End Class
