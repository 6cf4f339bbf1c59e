' Strongly typed access to My/Resources/xEBR130010.resx (manifest resource LORVAVEX.MINETRA.WinForms.xEBR130010.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module xEBR130010

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.xEBR130010", GetType(xEBR130010).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BackgroundImage_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BackgroundImage_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BackgroundImage_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BackgroundImage_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_close_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_close_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_close_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_close_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_document_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_document_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_documentmap_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_documentmap_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_documentmap_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_documentmap_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_export_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_export_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportcsv_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportcsv_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportcsv_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportcsv_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportgraphic_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportgraphic_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportgraphic_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportgraphic_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exporthtml_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exporthtml_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exporthtml_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exporthtml_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportmht_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportmht_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportmht_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportmht_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportpdf_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportpdf_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportpdf_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportpdf_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportrtf_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportrtf_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportrtf_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportrtf_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exporttxt_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exporttxt_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exporttxt_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exporttxt_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportxls_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportxls_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportxls_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportxls_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportxlsx_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportxlsx_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_exportxlsx_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_exportxlsx_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_find_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_find_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_find_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_find_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_first_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_first_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_first_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_first_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_handtool_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_handtool_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_headerfooter_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_headerfooter_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_headerfooter_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_headerfooter_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_last_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_last_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_last_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_last_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_magnifier_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_magnifier_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_margins_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_margins_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_margins_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_margins_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_multiplepages_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_multiplepages_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_multiplepages_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_multiplepages_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_next_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_next_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_next_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_next_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_open_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_open_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_open_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_open_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_options_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_options_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_options_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_options_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_orientation_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_orientation_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_orientation_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_orientation_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_pagesetup_tooltip() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_pagesetup_tooltip"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_papersize_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_papersize_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_papersize_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_papersize_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_parameters_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_parameters_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_parameters_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_parameters_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_pointer_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_pointer_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_previous_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_previous_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_previous_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_previous_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_print_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_print_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_print_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_print_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_quickprint_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_quickprint_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_quickprint_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_quickprint_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_save_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_save_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_save_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_save_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_scale_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_scale_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_scale_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_scale_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendcsv_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendcsv_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendcsv_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendcsv_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendgraphic_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendgraphic_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendgraphic_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendgraphic_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendmht_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendmht_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendmht_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendmht_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendpdf_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendpdf_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendpdf_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendpdf_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendrtf_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendrtf_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendrtf_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendrtf_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendtxt_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendtxt_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendtxt_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendtxt_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendxls_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendxls_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendxls_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendxls_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendxlsx_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendxlsx_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_sendxlsx_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_sendxlsx_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_watermark_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_watermark_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_watermark_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_watermark_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_zoom_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_zoom_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_zoom_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_zoom_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_zoomin_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_zoomin_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_zoomin_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_zoomin_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_zoomout_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_zoomout_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_zoomout_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_zoomout_32x32"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
