Partial Class MdiMain
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MdiMain))
        Dim appMenuBtn1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("toolEditarCompania")
        Dim appMenuBtn2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("toolAbrirCompania")
        Dim appMenuBtn3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("toolCompania")
        Dim appMenuBtn4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("toolCerrarCompania")
        Dim appMenuBtn5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("toolBorrarCompania")
        Dim ribbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon7")
        Dim ribbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ribbonTab2 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon1")
        Dim ribbonGroup2 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ribbonGroup3 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ribbonGroup4 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup3")
        Dim ribbonGroup5 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup4")
        Dim ribbonTab3 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon2")
        Dim ribbonGroup6 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ribbonGroup7 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ribbonGroup8 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup3")
        Dim ribbonGroup9 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup5")
        Dim ribbonTab4 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon3")
        Dim ribbonGroup10 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ribbonGroup11 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup5")
        Dim ribbonGroup12 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup3")
        Dim ribbonGroup13 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Final del Año")
        Dim ribbonTab5 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon4")
        Dim ribbonGroup14 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ribbonGroup15 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ribbonGroup16 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup3")
        Dim ribbonTab6 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon5")
        Dim ribbonGroup17 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ribbonGroup18 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ribbonGroup19 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup3")
        Dim ribbonTab7 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ribbon6")
        Dim ribbonGroup20 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim ribbonGroup21 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim ribbonGroup22 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup3")
        Dim ButtonTool50 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ACERCA")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool1")
        Dim ButtonTool55 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Menu_Calculadora")
        Dim ButtonTool56 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("toolContrasena")
        Dim ButtonTool57 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("toolAyuda")
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "user.png")
        Me.ImageList1.Images.SetKeyName(1, "user_add.png")
        Me.ImageList1.Images.SetKeyName(2, "user_delete.png")
        Me.ImageList1.Images.SetKeyName(3, "user_edit.png")
        Me.ImageList1.Images.SetKeyName(4, "page.png")
        Me.ImageList1.Images.SetKeyName(5, "page_add.png")
        Me.ImageList1.Images.SetKeyName(6, "page_attach.png")
        Me.ImageList1.Images.SetKeyName(7, "page_copy.png")
        Me.ImageList1.Images.SetKeyName(8, "page_delete.png")
        Me.ImageList1.Images.SetKeyName(9, "page_edit.png")
        Me.ImageList1.Images.SetKeyName(10, "page_find.png")
        Me.ImageList1.Images.SetKeyName(11, "page_key.png")
        Me.ImageList1.Images.SetKeyName(12, "folder.png")
        Me.ImageList1.Images.SetKeyName(13, "folder_add.png")
        Me.ImageList1.Images.SetKeyName(14, "folder_database.png")
        Me.ImageList1.Images.SetKeyName(15, "folder_delete.png")
        Me.ImageList1.Images.SetKeyName(16, "folder_edit.png")
        Me.ImageList1.Images.SetKeyName(17, "folder_error.png")
        Me.ImageList1.Images.SetKeyName(18, "folder_explore.png")
        Me.ImageList1.Images.SetKeyName(19, "folder_page.png")
        Me.ImageList1.Images.SetKeyName(20, "folder_user.png")
        Me.ImageList1.Images.SetKeyName(21, "folders.png")
        Me.ImageList1.Images.SetKeyName(22, "document_empty.png")
        Me.ImageList1.Images.SetKeyName(23, "document_export.png")
        Me.ImageList1.Images.SetKeyName(24, "document_index.png")
        Me.ImageList1.Images.SetKeyName(25, "document_info.png")
        Me.ImageList1.Images.SetKeyName(26, "accept.png")
        Me.ImageList1.Images.SetKeyName(27, "account_balances.png")
        Me.ImageList1.Images.SetKeyName(28, "add.png")
        Me.ImageList1.Images.SetKeyName(29, "administrator.png")
        Me.ImageList1.Images.SetKeyName(30, "cash_stack.png")
        Me.ImageList1.Images.SetKeyName(31, "ceo.png")
        Me.ImageList1.Images.SetKeyName(32, "client_account_template.png")
        Me.ImageList1.Images.SetKeyName(33, "database.png")
        Me.ImageList1.Images.SetKeyName(34, "database_add.png")
        Me.ImageList1.Images.SetKeyName(35, "database_connect.png")
        Me.ImageList1.Images.SetKeyName(36, "database_delete.png")
        Me.ImageList1.Images.SetKeyName(37, "database_edit.png")
        Me.ImageList1.Images.SetKeyName(38, "database_key.png")
        Me.ImageList1.Images.SetKeyName(39, "disk.png")
        Me.ImageList1.Images.SetKeyName(40, "disk_multiple.png")
        Me.ImageList1.Images.SetKeyName(41, "email.png")
        Me.ImageList1.Images.SetKeyName(42, "email_add.png")
        Me.ImageList1.Images.SetKeyName(43, "email_attach.png")
        Me.ImageList1.Images.SetKeyName(44, "email_delete.png")
        Me.ImageList1.Images.SetKeyName(45, "email_edit.png")
        Me.ImageList1.Images.SetKeyName(46, "email_open.png")
        Me.ImageList1.Images.SetKeyName(47, "email_open_image.png")
        Me.ImageList1.Images.SetKeyName(48, "group.png")
        Me.ImageList1.Images.SetKeyName(49, "group_add.png")
        Me.ImageList1.Images.SetKeyName(50, "group_delete.png")
        Me.ImageList1.Images.SetKeyName(51, "group_edit.png")
        Me.ImageList1.Images.SetKeyName(52, "group_error.png")
        Me.ImageList1.Images.SetKeyName(53, "group_gear.png")
        Me.ImageList1.Images.SetKeyName(54, "group_key.png")
        Me.ImageList1.Images.SetKeyName(55, "document_back.png")
        Me.ImageList1.Images.SetKeyName(56, "document_background.png")
        Me.ImageList1.Images.SetKeyName(57, "document_comment_above.png")
        Me.ImageList1.Images.SetKeyName(58, "document_comment_behind.png")
        Me.ImageList1.Images.SetKeyName(59, "document_comment_below.png")
        Me.ImageList1.Images.SetKeyName(60, "document_comments.png")
        Me.ImageList1.Images.SetKeyName(61, "document_copies.png")
        Me.ImageList1.Images.SetKeyName(62, "document_editing.png")
        Me.ImageList1.Images.SetKeyName(63, "document_empty.png")
        Me.ImageList1.Images.SetKeyName(64, "document_export.png")
        Me.ImageList1.Images.SetKeyName(65, "document_font.png")
        Me.ImageList1.Images.SetKeyName(66, "document_image.png")
        Me.ImageList1.Images.SetKeyName(67, "document_image_hor.png")
        Me.ImageList1.Images.SetKeyName(68, "document_image_ver.png")
        Me.ImageList1.Images.SetKeyName(69, "document_import.png")
        Me.ImageList1.Images.SetKeyName(70, "document_index.png")
        Me.ImageList1.Images.SetKeyName(71, "document_inspect.png")
        Me.ImageList1.Images.SetKeyName(72, "document_inspector.png")
        Me.ImageList1.Images.SetKeyName(73, "document_layout.png")
        Me.ImageList1.Images.SetKeyName(74, "document_mark_as_final.png")
        Me.ImageList1.Images.SetKeyName(75, "document_move.png")
        Me.ImageList1.Images.SetKeyName(76, "document_notes.png")
        Me.ImageList1.Images.SetKeyName(77, "active_sessions.png")
        Me.ImageList1.Images.SetKeyName(78, "cake.png")
        Me.ImageList1.Images.SetKeyName(79, "candle.png")
        Me.ImageList1.Images.SetKeyName(80, "christmas_tree.png")
        Me.ImageList1.Images.SetKeyName(81, "church.png")
        Me.ImageList1.Images.SetKeyName(82, "clock_edit.png")
        Me.ImageList1.Images.SetKeyName(83, "clock_error.png")
        Me.ImageList1.Images.SetKeyName(84, "clock_history_frame.png")
        Me.ImageList1.Images.SetKeyName(85, "clock_red.png")
        Me.ImageList1.Images.SetKeyName(86, "clock_select_remain.png")
        Me.ImageList1.Images.SetKeyName(87, "construction.png")
        Me.ImageList1.Images.SetKeyName(88, "cup.png")
        Me.ImageList1.Images.SetKeyName(89, "health.png")
        Me.ImageList1.Images.SetKeyName(90, "book.png")
        Me.ImageList1.Images.SetKeyName(91, "book_add.png")
        Me.ImageList1.Images.SetKeyName(92, "book_addresses.png")
        Me.ImageList1.Images.SetKeyName(93, "book_delete.png")
        Me.ImageList1.Images.SetKeyName(94, "book_edit.png")
        Me.ImageList1.Images.SetKeyName(95, "book_error.png")
        Me.ImageList1.Images.SetKeyName(96, "book_key.png")
        Me.ImageList1.Images.SetKeyName(97, "book_open.png")
        Me.ImageList1.Images.SetKeyName(98, "book_picture.png")
        Me.ImageList1.Images.SetKeyName(99, "book_spelling.png")
        Me.ImageList1.Images.SetKeyName(100, "cheque.png")
        Me.ImageList1.Images.SetKeyName(101, "printer.png")
        Me.ImageList1.Images.SetKeyName(102, "printer_add.png")
        Me.ImageList1.Images.SetKeyName(103, "printer_delete.png")
        Me.ImageList1.Images.SetKeyName(104, "printer_empty.png")
        Me.ImageList1.Images.SetKeyName(105, "printer_error.png")
        Me.ImageList1.Images.SetKeyName(106, "application_form.png")
        Me.ImageList1.Images.SetKeyName(107, "report.png")
        Me.ImageList1.Images.SetKeyName(108, "report_add.png")
        Me.ImageList1.Images.SetKeyName(109, "report_delete.png")
        Me.ImageList1.Images.SetKeyName(110, "report_disk.png")
        Me.ImageList1.Images.SetKeyName(111, "report_edit.png")
        Me.ImageList1.Images.SetKeyName(112, "report_go.png")
        Me.ImageList1.Images.SetKeyName(113, "report_key.png")
        Me.ImageList1.Images.SetKeyName(114, "report_link.png")
        Me.ImageList1.Images.SetKeyName(115, "report_magnify.png")
        Me.ImageList1.Images.SetKeyName(116, "report_picture.png")
        Me.ImageList1.Images.SetKeyName(117, "table_go.png")
        Me.ImageList1.Images.SetKeyName(118, "table_money.png")
        Me.ImageList1.Images.SetKeyName(119, "table.png")
        Me.ImageList1.Images.SetKeyName(120, "table_chart.png")
        Me.ImageList1.Images.SetKeyName(121, "table_excel.png")
        Me.ImageList1.Images.SetKeyName(122, "table_export.png")
        Me.ImageList1.Images.SetKeyName(123, "table_gear.png")
        Me.ImageList1.Images.SetKeyName(124, "table_import.png")
        Me.ImageList1.Images.SetKeyName(125, "table_insert.png")
        Me.ImageList1.Images.SetKeyName(126, "table_key.png")
        Me.ImageList1.Images.SetKeyName(127, "table_lightning.png")
        Me.ImageList1.Images.SetKeyName(128, "table_link.png")
        Me.ImageList1.Images.SetKeyName(129, "table_multiple.png")
        Me.ImageList1.Images.SetKeyName(130, "table_paint_can.png")
        Me.ImageList1.Images.SetKeyName(131, "table_refresh.png")
        Me.ImageList1.Images.SetKeyName(132, "table_relationship.png")
        Me.ImageList1.Images.SetKeyName(133, "table_save.png")
        Me.ImageList1.Images.SetKeyName(134, "table_select.png")
        Me.ImageList1.Images.SetKeyName(135, "table_sheet.png")
        Me.ImageList1.Images.SetKeyName(136, "table_sort.png")
        Me.ImageList1.Images.SetKeyName(137, "table_sum.png")
        Me.ImageList1.Images.SetKeyName(138, "table_tab.png")
        Me.ImageList1.Images.SetKeyName(139, "table_tab_search.png")
        Me.ImageList1.Images.SetKeyName(140, "cd.png")
        Me.ImageList1.Images.SetKeyName(141, "cd_eject.png")
        Me.ImageList1.Images.SetKeyName(142, "computer.png")
        Me.ImageList1.Images.SetKeyName(143, "cd_burn.png")
        Me.ImageList1.Images.SetKeyName(144, "directory_listing.png")
        Me.ImageList1.Images.SetKeyName(145, "document_index.png")
        Me.ImageList1.Images.SetKeyName(146, "calculator.png")
        Me.ImageList1.Images.SetKeyName(147, "key.png")
        Me.ImageList1.Images.SetKeyName(148, "help.png")
        Me.ImageList1.Images.SetKeyName(149, "folder_brick.png")
        Me.ImageList1.Images.SetKeyName(150, "database_error.png")
        Me.ImageList1.Images.SetKeyName(151, "database_gear.png")
        Me.ImageList1.Images.SetKeyName(152, "database_lightning.png")
        Me.ImageList1.Images.SetKeyName(153, "database_link.png")
        Me.ImageList1.Images.SetKeyName(154, "database_refresh.png")
        Me.ImageList1.Images.SetKeyName(155, "database_save.png")
        Me.ImageList1.Images.SetKeyName(156, "database_server.png")
        '
        '_FrmMain_Toolbars_Dock_Area_Top
        '
        Me._FrmMain_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._FrmMain_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._FrmMain_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._FrmMain_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrmMain_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._FrmMain_Toolbars_Dock_Area_Top.Name = "_FrmMain_Toolbars_Dock_Area_Top"
        Me._FrmMain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1320, 162)
        Me._FrmMain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MenuStrip
        '
        '_FrmMain_Toolbars_Dock_Area_Bottom
        '
        Me._FrmMain_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._FrmMain_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._FrmMain_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._FrmMain_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrmMain_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 670)
        Me._FrmMain_Toolbars_Dock_Area_Bottom.Name = "_FrmMain_Toolbars_Dock_Area_Bottom"
        Me._FrmMain_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1320, 0)
        Me._FrmMain_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MenuStrip
        '
        '_FrmMain_Toolbars_Dock_Area_Left
        '
        Me._FrmMain_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._FrmMain_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._FrmMain_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._FrmMain_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrmMain_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._FrmMain_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 162)
        Me._FrmMain_Toolbars_Dock_Area_Left.Name = "_FrmMain_Toolbars_Dock_Area_Left"
        Me._FrmMain_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 508)
        Me._FrmMain_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MenuStrip
        '
        '_FrmMain_Toolbars_Dock_Area_Right
        '
        Me._FrmMain_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._FrmMain_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._FrmMain_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._FrmMain_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrmMain_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._FrmMain_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1312, 162)
        Me._FrmMain_Toolbars_Dock_Area_Right.Name = "_FrmMain_Toolbars_Dock_Area_Right"
        Me._FrmMain_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 508)
        Me._FrmMain_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MenuStrip
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.AlwaysShowMenusExpanded = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraToolbarsManager1.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.UltraToolbarsManager1.FormDisplayStyle = Infragistics.Win.UltraWinToolbars.FormDisplayStyle.StandardWithRibbon
        Me.UltraToolbarsManager1.ImageListSmall = Me.ImageList1
        Me.UltraToolbarsManager1.Office2007UICompatibility = False
        Me.UltraToolbarsManager1.Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {appMenuBtn1, appMenuBtn2, appMenuBtn3, appMenuBtn4, appMenuBtn5})
        Me.UltraToolbarsManager1.Ribbon.FileMenuButtonCaption = ""
        Me.UltraToolbarsManager1.Ribbon.FileMenuButtonCaptionVisible = False
        Me.UltraToolbarsManager1.Ribbon.FileMenuStyle = Infragistics.Win.UltraWinToolbars.FileMenuStyle.[Default]
        ribbonTab1.Caption = "Archivo"
        ribbonGroup1.Caption = ""
        ribbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {ribbonGroup1})
        ribbonTab2.Caption = "Contratados"
        ribbonGroup2.Caption = "Contratados"
        ribbonGroup3.Caption = "Información"
        ribbonGroup4.Caption = "Nóminas"
        ribbonGroup5.Caption = "Ajustes"
        ribbonTab2.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {ribbonGroup2, ribbonGroup3, ribbonGroup4, ribbonGroup5})
        ribbonTab3.Caption = "Pagos"
        ribbonGroup6.Caption = "Nóminas"
        ribbonGroup7.Caption = "Información"
        ribbonGroup8.Caption = "Impresión"
        ribbonGroup9.Caption = "Herramientas"
        ribbonTab3.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {ribbonGroup6, ribbonGroup7, ribbonGroup8, ribbonGroup9})
        ribbonTab4.Caption = "Contribuciones"
        ribbonGroup10.Caption = "Ajustes Mensuales"
        ribbonGroup11.Caption = "Ajustes Trimestrales / Anuales"
        ribbonGroup12.Caption = "Ajustes Globales"
        ribbonGroup13.Caption = "Final del Año"
        ribbonTab4.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {ribbonGroup10, ribbonGroup11, ribbonGroup12, ribbonGroup13})
        ribbonTab5.Caption = "Informes"
        ribbonGroup14.Caption = "Cheques"
        ribbonGroup15.Caption = "Nóminas"
        ribbonGroup16.Caption = "Totales"
        ribbonTab5.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {ribbonGroup14, ribbonGroup15, ribbonGroup16})
        ribbonTab6.Caption = "Mantenimiento"
        ribbonGroup17.Caption = "Ajustes"
        ribbonGroup18.Caption = "Configuración"
        ribbonGroup19.Caption = "Mantenimiento"
        ribbonTab6.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {ribbonGroup17, ribbonGroup18, ribbonGroup19})
        ribbonTab7.Caption = "Preferencias"
        ribbonGroup20.Caption = "Archivos"
        ribbonGroup21.Caption = "Ajustes"
        ribbonGroup22.Caption = "Impresión"
        ribbonTab7.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {ribbonGroup20, ribbonGroup21, ribbonGroup22})
        Me.UltraToolbarsManager1.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {ribbonTab1, ribbonTab2, ribbonTab3, ribbonTab4, ribbonTab5, ribbonTab6, ribbonTab7})
        PopupMenuTool2.InstanceProps.IsFirstInGroup = True
        Me.UltraToolbarsManager1.Ribbon.TabItemToolbar.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool50, PopupMenuTool2, ButtonTool55, ButtonTool56, ButtonTool57})
        Me.UltraToolbarsManager1.Ribbon.Visible = True
        Me.UltraToolbarsManager1.SettingsKey = "MdiMain.MenuStrip"
        Me.UltraToolbarsManager1.ShowFullMenusDelay = 0
        Me.UltraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2010
    End Sub

End Class
