''' <summary>
''' Checks that a phone control and an email control inside a panel are filled from a DataRow and
''' then collected as SQL parameters. The controls are matched to the Phone and Email columns, and
''' parameters are read back in the order the controls were added to the panel.
''' </summary>
Public Class DfRowBindingTests
    <Fact>
    Public Sub PhoneAndEmailControlsAreReadFromAndWrittenToARow()
        Using pn As New Panel With {.Name = "pnInfo"}
            Dim txtPhone As New PriviNixPhoneValue With {.Name = "txtPhone"}
            Dim txtEmail As New PriviNixEmailValue With {.Name = "txtEmail"}
            pn.Controls.Add(txtPhone)
            pn.Controls.Add(txtEmail)
            Dim dt As New DataTable
            dt.Columns.Add("Phone") : dt.Columns.Add("Email")
            Dim dr = dt.Rows.Add("01012345678", "hong@example.com")
            ' The controls are passed as Object. The columns Phone and Email correspond to the
            ' control names without their txt prefix.
            DF.fnSetTextFromDataRow(dr, CObj(txtPhone))
            DF.fnSetTextFromDataRow(dr, CObj(txtEmail))
            Assert.Equal("01012345678", txtPhone.fnGetOnlyNumber)
            Assert.Equal("hong@example.com", txtEmail.Text)
            Dim ary As New ArrayList
            DF.fnSetTextFromDataRowToAry(ary, pn)
            Dim pars = ary.Cast(Of SqlClient.SqlParameter).ToList
            ' The expected parameter names mirror the column names with an @ prefix, in panel
            ' order: phone first, then email.
            Assert.Equal({"@Phone", "@Email"}, pars.Select(Function(p) p.ParameterName).ToArray)
            Assert.Equal("01012345678", pars(0).Value)
        End Using
    End Sub
End Class
