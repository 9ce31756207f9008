Imports System.Data.SQLite

''' <summary>
''' Creates, renames and deletes item categories and their subcategories. A name typed into a list
''' that is not in it is created; an existing one is renamed to the text in the box below it.
''' </summary>
Public Class frmItemCategorySubcategory

    ''' <summary>
    ''' Passed with message code 1130 to getErrorCode when a change fails, so the error code shown
    ''' to the user is tied to this form.
    ''' </summary>
    Public Const ItemCategorySubcategory_FormCode As Integer = 1012

    Private Sub frmItemCategorySubcategory_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Without permission, the form hides and closes, and Dispose is queued with BeginInvoke so
        ' it runs after Load returns rather than inside it; Exit Sub skips loading the lists.
        If AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        loadCategories()
        loadControlsLanguage(Me)
    End Sub

    Private Sub loadCategories()
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' A failed query is logged, Finally still closes the database, and the first item is
            ' then selected, leaving the list empty or partly filled.
            fillStrInCombo(cmbItemCategory, db.getItemCategories())
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        selectFirstItemInCombo(cmbItemCategory)
    End Sub

    Private Sub cmbItemCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItemCategory.SelectedIndexChanged
        ' Copies the chosen category into the rename box before reloading its subcategories, so
        ' the box starts with the current name.
        txtCategoryName.Text = cmbItemCategory.Text
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Subcategories are looked up by the category's text, with a database connection
            ' opened and closed separately from loadCategories.
            fillStrInCombo(cmbItemSubcategory, db.getItemSubCategoriesForGivenItemCategory(cmbItemCategory.Text))
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        selectFirstItemInCombo(cmbItemSubcategory)
    End Sub

    Private Sub cmbItemSubcategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItemSubcategory.SelectedIndexChanged
        txtSubcategoryName.Text = cmbItemSubcategory.Text
    End Sub

    ''' <summary>
    ''' Runs one change against the company file and reports its outcome; the lists are reloaded
    ''' after a success.
    ''' </summary>
    Private Sub runChange(change As Func(Of AppDataHelper, Boolean))
        ' A failed company-file check stops here, before any database work or message from this
        ' method.
        If Not checkCompanyFileExists() Then Exit Sub
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' If change throws, success stays False, so the error is both logged and shown in the
            ' failure box below.
            success = change(db)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If success Then
            ' The category text is read before loadCategories, whose first-item selection can
            ' overwrite txtCategoryName; setting Text afterwards reselects the saved name. For
            ' example, renaming Tools to Hand Tools reloads the list, then selects Hand Tools.
            Dim category As String = Trim(txtCategoryName.Text)
            loadCategories()
            If category <> "" Then cmbItemCategory.Text = category
        Else
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", ItemCategorySubcategory_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    Private Function subcategoryCommand(db As AppDataHelper, sql As String) As SQLiteCommand
        Dim cmd As New SQLiteCommand(sql)
        ' The id is looked up through the db passed in, so it needs the connection runChange has
        ' already opened.
        cmd.Parameters.AddWithValue("@id", db.getSubCategoryIdGivenCategoryNameAndSubCategoryName(cmbItemCategory.Text, cmbItemSubcategory.Text))
        cmd.Parameters.AddWithValue("@name", Trim(txtSubcategoryName.Text))
        Return cmd
    End Function

    Private Sub cmdSaveCategory_Click(sender As Object, e As EventArgs) Handles cmdSaveCategory.Click
        Dim oldName As String = Trim(cmbItemCategory.Text)
        ' A typed name not in the list becomes the new name itself. For example, typing Paint in
        ' the list creates Paint, whatever the box held.
        If Not cmbItemCategory.Items.Contains(oldName) Then txtCategoryName.Text = oldName
        Dim newName As String = Trim(txtCategoryName.Text)
        ' An empty name stops before any database work.
        If newName = "" Then Exit Sub
        runChange(Function(db)
                      If Not cmbItemCategory.Items.Contains(oldName) Then
                          ' When the create fails, the export call is skipped and runChange shows
                          ' the failure message.
                          If Not db.createItemCategory(newName, "") Then Return False
                          AppExportImport.createItemCategory(newName)
                          Return True
                      End If
                      ' The row is matched by its old name, so only category_name changes.
                      Dim cmd As New SQLiteCommand("UPDATE item_category SET category_name=@name WHERE category_name=@oldName;")
                      cmd.Parameters.AddWithValue("@name", newName)
                      cmd.Parameters.AddWithValue("@oldName", oldName)
                      Return db.nativeInsertUpdateDelete("", False, cmd)
                  End Function)
    End Sub

    Private Sub cmdDeleteCategory_Click(sender As Object, e As EventArgs) Handles cmdDeleteCategory.Click
        If MsgBox(String.Format(convertToSecondryLanguage("1183"), cmbItemCategory.Text), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("continue")) <> MsgBoxResult.Yes Then Exit Sub
        ' Clearing the box first means the reload after a successful delete does not try to
        ' reselect the deleted name.
        txtCategoryName.Text = ""
        runChange(Function(db) db.deleteItemCategory(cmbItemCategory.Text))
    End Sub

    Private Sub cmdSaveSubcategory_Click(sender As Object, e As EventArgs) Handles cmdSaveSubcategory.Click
        ' A subcategory needs a category that is in the list, because its create and id lookup
        ' both go by that category name.
        If Not cmbItemCategory.Items.Contains(cmbItemCategory.Text) Then Exit Sub
        If Not cmbItemSubcategory.Items.Contains(cmbItemSubcategory.Text) Then txtSubcategoryName.Text = cmbItemSubcategory.Text
        If Trim(txtSubcategoryName.Text) = "" Then Exit Sub
        runChange(Function(db)
                      If Not cmbItemSubcategory.Items.Contains(cmbItemSubcategory.Text) Then
                          If Not db.createItemSubCategory(Trim(txtSubcategoryName.Text), cmbItemCategory.Text, "") Then Return False
                          AppExportImport.createItemSubCategory(Trim(txtSubcategoryName.Text), cmbItemCategory.Text)
                          Return True
                      End If
                      ' The row is found by id from the current list texts, so the subcategory
                      ' being renamed must still be the one selected.
                      Return db.nativeInsertUpdateDelete("", False, subcategoryCommand(db, "UPDATE item_subcategory SET subcategory_name=@name WHERE subcategory_id=@id;"))
                  End Function)
    End Sub

    Private Sub cmdDeleteSubcategory_Click(sender As Object, e As EventArgs) Handles cmdDeleteSubcategory.Click
        If MsgBox(String.Format(convertToSecondryLanguage("1183"), cmbItemSubcategory.Text), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("continue")) <> MsgBoxResult.Yes Then Exit Sub
        ' A subcategory that items still belong to is kept.
        runChange(Function(db)
                      Dim cmd As SQLiteCommand = subcategoryCommand(db, "DELETE FROM item_subcategory WHERE subcategory_id=@id AND subcategory_id NOT IN (SELECT item_subcategory_id FROM item_measure);")
                      Dim rows As Integer = 0
                      ' Success also needs a deleted row count above 0. For example, if one
                      ' item_measure row uses the subcategory, the NOT IN test deletes 0 rows and
                      ' the failure box is shown.
                      Return db.nativeInsertUpdateDelete("", False, cmd, False, rows) AndAlso rows > 0
                  End Function)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' DialogResult is set before closing, so ShowDialog returns Cancel to the caller.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
