' Lists active containers with their full and remaining CBM, lets the user pick one, and passes
' the chosen id to QuoteList.selected_container_id before closing. totalM3 must be set before the
' form loads, because Load reads it only once.
Imports System.Data
Imports System.Windows.Forms
Imports BusinessLogicLayer
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.ComponentModel

Public Class QuoteAssignContainer

    ''' <summary>
    ''' Volume to place, shown with format "#,00.0000": 3.5 shows as "03.5000" and 1234.5 as
    ''' "1,234.5000".
    ''' </summary>
    Public totalM3 As Decimal

    Private Sub QuoteAssignContainer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd_m As New MySqlCommand
        Dim ds_containers As New DataSet

        totalCBMtxt.Text = totalM3.ToString("#,00.0000")

        ' Row id 0 is a placeholder. Remaining volume is CBM minus the summed m3_used, or the full
        ' CBM when no rows join. For example, CBM 67 with uses 20 and 10 is labelled "(67 - 37)".
        cmd_m.CommandText = "SELECT 0 AS container_id, '--Elige una opcion--' AS container_name UNION 
                            SELECT    
                            a.container_id,
	                        CONCAT(
		                    a.container_name,
		                    ' (',
		                    a.CBM,' - ',
		                    CASE 
		                    WHEN ISNULL(SUM( b.m3_used )) THEN
			                a.CBM - 0
		                    ELSE
			                a.CBM - SUM( b.m3_used )
		                    END,')') AS container_name
                            FROM
	                        container AS a
	                        LEFT JOIN container_oc_product AS b ON a.container_id = b.container_id 
                            WHERE
	                        a.status_id = 1
                            GROUP BY
	                        a.container_id
                            ORDER BY 2"

        ds_containers = ModelMain._GetDataSet(cmd_m, "ds_container")

        ' cargar ListBox de contenedores
        containerIdLBL.Visible = True
        With containerIdLBL
            .DataSource = ds_containers.Tables(0)
            .DisplayMember = "container_name"
            .ValueMember = "container_id"
            .SelectedIndex = 0
        End With


    End Sub

    Private Sub saveAssingContainerBtn_Click(sender As Object, e As EventArgs) Handles saveAssingContainerBtn.Click
        Dim cmd_m As New MySqlCommand
        ' Choosing the placeholder passes "0" back.
        Dim containerId As String = containerIdLBL.SelectedValue

        QuoteList.selected_container_id = containerId
        Me.Dispose()

    End Sub
End Class
