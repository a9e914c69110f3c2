''' <summary>
''' Lists, read-only, the dockets that the day close has not closed yet.
''' </summary>
Public Class Form_BECOME_DOCKET

    Private Sub Form_BECOME_DOCKET_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The offsets come only from the two forms' sizes, so the form is placed relative to
        ' Form_pos's dimensions and Form_pos's own location is not added.
        Me.Location = New System.Drawing.Point((Form_pos.Width - Me.Width) / 2, (Form_pos.Height - Me.Height) / 2)
        Text = _LANGDATA("BECOME_DOCKET") & _LANGDATA("WINDOWS")
        Button1.Text = _LANGDATA("CLOSE")

        Dim ds As New DataSet
        ' The om_close=0 filter matches the one CommPos_CHECK_ACCOUNTS sums, so the rows listed
        ' here add up to the day-close total.
        Dim sql = "SELECT om_bill_sn,om_date,om_Smoney FROM goods_out_main WHERE om_close=0 ORDER BY om_no "
        objMysql.query_mysql(sql, "Adapter", MsgBoxResult.No).Fill(ds, "goods_out_main")
        DataGridView_list.DataSource = ds.Tables("goods_out_main")
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_list, "")

        ' Columns are found by the names in the SELECT, so renaming a selected field breaks these
        ' lookups.
        DataGridView_list.Columns("om_bill_sn").HeaderText = _LANGDATA("DOCKETSN")
        DataGridView_list.Columns("om_bill_sn").Width = 140
        DataGridView_list.Columns("om_date").HeaderText = _LANGDATA("TRADETIME")
        DataGridView_list.Columns("om_date").Width = 180
        ' The configured date format is followed by a 24-hour time, so trade times show to the
        ' second.
        DataGridView_list.Columns("om_date").DefaultCellStyle.Format = _MyConfig.get_config("DateFormat", "") & " HH:mm:ss"
        DataGridView_list.Columns("om_Smoney").HeaderText = _LANGDATA("COLLECTIONSS")
        DataGridView_list.Columns("om_Smoney").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
