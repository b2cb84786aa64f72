' Shows one client's signature image enlarged. When the form is first shown, it builds the
' adapter, queries by the client ID set earlier through idclient_pass, and loads the first row's
' signature bytes into the picture box. The ID must be assigned before the form is shown, because
' the query runs only from the Shown handler.
Imports MySql.Data.MySqlClient
Public Class frmImageLargeDisplay

    Private myAdapterClientImage As New MySqlDataAdapter
    Private myDataSetClientImage As New DataSet
    Private myBindingSourceClientImage As New BindingSource
    Private Client_ID As String

    ''' <summary>
    ''' Write-only; FillDataClientImage reads the stored value when it sets the query parameter.
    ''' </summary>
    WriteOnly Property idclient_pass()
        Set(ByVal oValue)
            Client_ID = oValue
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets pending paint messages run so the form appears before the query blocks.
            Application.DoEvents()

            myAdapterClientImage = CreateAdapterCommands_ClientImage()

            FillDataClientImage()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillDataClientImage()
        Try
            ' Clearing first makes Tables(0) the freshly filled table, not an earlier one.
            myDataSetClientImage.Tables.Clear()
            ' The adapter's select command must already carry an @idclient parameter, or this
            ' lookup throws and the message box reports it.
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
            LoadPicture()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub LoadPicture()
        Try
            PictureBoxSignature.Image = Nothing
            ' Only the first returned row is used; no rows or a null signature leave the box
            ' empty.
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0)("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Function GetImageFromByteArray(ByVal picData As Byte()) As Image

        If picData Is Nothing Then Return Nothing

        ' check for existence of the OLE image header
        Dim picDataOffset As Integer
        Dim blnIsOLEImage As Boolean
        ' When the first two bytes match this header mark, the image data starts after a fixed
        ' offset instead of at zero.
        If (picData(0) = &H15 AndAlso picData(1) = &H1C) Then
            blnIsOLEImage = True
        Else
            blnIsOLEImage = False
        End If

        ' skip past image header if found
        Dim iby As Integer
        iby = IIf(blnIsOLEImage = True, &H4E, 0)
        Dim img As Image = Nothing
        Try
            Dim imgStream As New IO.MemoryStream(picData, iby, picData.Length - iby)
            ' Unreadable data is ignored here, so Nothing is returned and the picture stays blank.
            img = Image.FromStream(imgStream)
        Catch
            ' deliberately swallow the exception
        End Try

        Return img

    End Function
End Class
