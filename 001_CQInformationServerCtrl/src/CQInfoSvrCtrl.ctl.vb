' Backs a Windows Forms user control that fetches category, part and vehicle data from
' asynchronous web-service proxies and shows it. A leaf click in the labor tree sets credentials
' and policy on a proxy, starts an async request and shows progress. It then reads the field that
' the matching Completed handler fills. Each Completed handler first closes the form held in oFrm,
' then stores its result or reports the error. GetExceptionError turns service faults that name
' vehicle attributes into MissingVehicleInfo events and queues some of those attributes in a keyed
' collection; any other fault is shown as a message. ShowPartDetail opens a browser window and
' shares oFrm with CloseProgress.
Imports System.Web.Services.Protocols
Imports Microsoft.Web.Services3.Design
Imports Microsoft.Web.Services3.Security.Tokens
Imports System.Resources


Partial Public Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shared by ShowPartDetail, which assigns it, and CloseProgress, which closes it. The form
    ''' closed is whichever one was assigned last.
    ''' </summary>
    Dim oFrm As Windows.Forms.Form
    ''' <summary>
    ''' Applied with SetPolicy to the catalog and part proxies before each request in the tree
    ''' click.
    ''' </summary>
    Dim oPolicy As Policy
    ''' <summary>
    ''' Replaced whole by the vehicle-summary handler and partly overwritten by the specifications
    ''' handler. Its Items and ItemsElementName are copied into the part-service vehicle for item
    ''' searches.
    ''' </summary>
    Dim _oVehicle As WLVEH.Vehicle
    ''' <summary>
    ''' Created on first use by the details and specifications handlers, which fill only the Items
    ''' and ItemsElementName they receive.
    ''' </summary>
    Dim _oVehicleDetails As WLVEH.Vehicle
    Dim _StoreId As String
    ''' <summary>
    ''' Sent with both getCategoryAsync and findItemsByCategoryAsync in the tree click.
    ''' </summary>
    Dim _ReqItemTypeType As WLCAT.ItemTypeType()
    Dim _oFSDescription As WLVEH.Description
    Dim _oCategory As WLCAT.Category
    ''' <summary>
    ''' Written by both item-search handlers, so it holds the result of whichever search completed
    ''' last.
    ''' </summary>
    Dim _oRespItems As WLPART.Items
    Dim _oCatRes As WLCAT.ItemType()
    Dim _oPart As WLPART.Part()
    ''' <summary>
    ''' In ACC mode the tree click skips the vehicle check.
    ''' </summary>
    Dim MainMenuMode As eMainMenuMode
    ''' <summary>
    ''' Keyed by the attribute's enum name, so each attribute is held at most once. Its first item
    ''' is what GetExceptionError reports.
    ''' </summary>
    Dim _ColMissingVehQual As Collection
    ''' <summary>
    ''' Passed to VehicleOK in the tree click and reported through MissingVehicleInfo when that
    ''' check fails.
    ''' </summary>
    Dim oACESAttr As WLVEH.ACESAttribute

    Friend WithEvents lblLaborSel As System.Windows.Forms.Label
    ''' <summary>
    ''' Passed to NoItemsFound together with grdLab when an item search returns nothing.
    ''' </summary>
    Friend WithEvents tvwPartsViewDet As System.Windows.Forms.TreeView
    Friend WithEvents tvwLab As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Cleared before each item search and then filled only with the labor items in the response.
    ''' </summary>
    Friend WithEvents grdLab As System.Windows.Forms.DataGridView

    '******************************************************************************
    'Method Name    :   ShowPartDetail
    'Input Params   :   ByVal surl As String = "", ByVal sPartHtml As String = ""
    'Called From    :   ctlPart.vb> oRespback_Findback, oRespback_PartClick
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Public Sub ShowPartDetail(Optional ByVal surl As String = "", Optional ByVal sPartHtml As String = "", Optional ByVal sCaption As String = "", Optional ByVal bModal As Boolean = True)
        Dim oLBL As New Label
        Dim oWB As New WebBrowser

        Try
            ' A new form is made on each call, and it replaces any form oFrm held before.
            oFrm = New Form
            With oFrm
                .Width = 800
                .Height = 600
                .MaximizeBox = True
                .SizeGripStyle = SizeGripStyle.Auto
                .StartPosition = FormStartPosition.CenterParent
                .FormBorderStyle = FormBorderStyle.SizableToolWindow


                ' Falls back to the default caption only when sCaption is exactly empty.
                .Text = IIf(sCaption = String.Empty, "LORDAREL - Part Details", sCaption)
                ' WB
                oWB.Name = "WB"
                oWB.Font = oFontBold
                .Controls.Add(oWB)
                oWB.Left = 0
                oWB.Top = 0
                oWB.Width = .Width
                oWB.Height = .Height

                ' Dock.Fill overrides the size set above and keeps the browser filling the form as
                ' it is resized.
                oWB.Dock = DockStyle.Fill

                ' A URL wins over HTML when both are given. When both are empty, the window shows
                ' a blank browser.
                If surl <> String.Empty Then
                    oWB.Navigate(surl)
                ElseIf sPartHtml <> String.Empty Then
                    oWB.DocumentText = sPartHtml
                End If

            End With
            ' ShowDialog blocks until the user closes the window; Show(Me) returns at once and the
            ' window is owned by this control.
            If bModal = True Then
                oFrm.ShowDialog()
            Else
                oFrm.Show(Me)
            End If

        Catch ex As Exception
            ' Errors are only shown; the caller gets no sign that the window failed.
            MsgBox(ex.Message.ToString())
        End Try

    End Sub

    '******************************************************************************
    'Method Name    :   CloseProgress
    'Input Params   :   none
    'Called From    :   oPartS_findItemsByCategoryCompleted
    '                   oCatS_searchItemTypesCompleted
    '                   oPartS_searchPartNumbersCompleted
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Public Sub CloseProgress()
        Try
            ' Close fails when oFrm is Nothing or unusable. A successful close still leaves oFrm
            ' pointing at the closed form.
            oFrm.Close()
        Catch ex As Exception
            ' Clears the reference only on failure, so a later call does not retry the same form.
            oFrm = Nothing
        End Try
    End Sub

    '******************************************************************************
    'Method Name    :   GetCategorySearchResultsFoundStatus
    'Input Params   :   none
    'Called From    :   frmCategories.vb>cmdSearch_Click
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 16/04/2007
    '******************************************************************************
    Public Function GetCategorySearchResultsFoundStatus() As Boolean
        ' True once any result has been stored, even an empty array. A failed search clears it.
        Return If(_oCatRes Is Nothing, False, True)
    End Function
    '******************************************************************************
    'Method Name    :   oCatS_getCategoryCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLCAT.getCategoryCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oCatS_getCategoryCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLCAT.getCategoryCompletedEventArgs) Handles oCatS.getCategoryCompleted
        ' Progress is closed before any error message or event, so the user never sees both at
        ' once.
        CloseProgress()
        ' On error the field is set to Nothing, so the tree click's Nothing check stops it from
        ' expanding stale children.
        If e.Error IsNot Nothing Then
            _oCategory = Nothing
            GetExceptionError(e.Error)
        Else
            _oCategory = e.Result
        End If
    End Sub
    '******************************************************************************
    'Method Name    :   oCatS_searchItemTypesCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLCAT.searchItemTypesCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oCatS_searchItemTypesCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLCAT.searchItemTypesCompletedEventArgs) Handles oCatS.searchItemTypesCompleted
        ' This result is what GetCategorySearchResultsFoundStatus reports on.
        CloseProgress()
        If e.Error IsNot Nothing Then
            _oCatRes = Nothing
            GetExceptionError(e.Error)
        Else
            _oCatRes = e.Result
        End If
    End Sub

    '******************************************************************************
    'Method Name    :   oPartS_findItemsByCategoryCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLPART.findItemsByCategoryCompletedEventArgs
    'Called From    :   frmCategories.vb>tvwLab_NodeMouseClick
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 16/04/2007
    '******************************************************************************
    Private Sub oPartS_findItemsByCategoryCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLPART.findItemsByCategoryCompletedEventArgs) Handles oPartS.findItemsByCategoryCompleted
        ' Shares _oRespItems with findItemsByItemTypeCompleted, and both clear it on error.
        CloseProgress()
        If e.Error IsNot Nothing Then
            _oRespItems = Nothing
            GetExceptionError(e.Error)
        Else
            _oRespItems = e.Result
        End If
    End Sub
    '******************************************************************************
    'Method Name    :   oPartS_findItemsByItemTypeCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLPART.findItemsByItemTypeCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oPartS_findItemsByItemTypeCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLPART.findItemsByItemTypeCompletedEventArgs) Handles oPartS.findItemsByItemTypeCompleted
        CloseProgress()
        If e.Error IsNot Nothing Then
            _oRespItems = Nothing
            GetExceptionError(e.Error)
        Else
            _oRespItems = e.Result
        End If
    End Sub

    '******************************************************************************
    'Method Name    :   GetPartNumbersSearchResultsFoundStatus
    'Input Params   :   none
    'Called From    :   frmPartNumbersSearch.vb>cmdSearch_Click
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 16/04/2007
    '******************************************************************************
    Public Function GetPartNumbersSearchResultsFoundStatus() As Boolean
        ' True once any result has been stored, even an empty array. A failed search clears it.
        Return If(_oPart Is Nothing, False, True)
    End Function
    '******************************************************************************
    'Method Name    :   oPartS_searchPartNumbersCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLPART.searchPartNumbersCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oPartS_searchPartNumbersCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLPART.searchPartNumbersCompletedEventArgs) Handles oPartS.searchPartNumbersCompleted
        ' This result is what GetPartNumbersSearchResultsFoundStatus reports on.
        CloseProgress()
        If e.Error IsNot Nothing Then
            _oPart = Nothing
            GetExceptionError(e.Error)
        Else
            _oPart = e.Result
        End If
    End Sub

    '******************************************************************************
    'Method Name    :   oVehS_findVehicleCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.findVehicleCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oVehS_findVehicleCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.findVehicleCompletedEventArgs) Handles oVehS.findVehicleCompleted
        CloseProgress()
        If e.Error IsNot Nothing Then
            ' On error the previous _oVehicleACESOptions value is kept, not cleared.
            GetExceptionError(e.Error)
        Else
            _oVehicleACESOptions = e.Result
        End If
    End Sub
    '******************************************************************************
    'Method Name    :   oVehS_findVehiclesByVINCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.findVehiclesByVINCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oVehS_findVehiclesByVINCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.findVehiclesByVINCompletedEventArgs) Handles oVehS.findVehiclesByVINCompleted
        ' Only the error is acted on; a successful result is not stored.
        If e.Error IsNot Nothing Then
            CloseProgress()
            GetExceptionError(e.Error)
        Else
            CloseProgress()
        End If
    End Sub
    '******************************************************************************
    'Method Name    :   oVehS_findVehicleSpecificationsCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.findVehicleSpecificationsCompletedEventArgs
    'Called From    :   frmVehicleSpecifications.vb>.tvwVehSpec_NodeMouseClick
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 16/04/2007
    '******************************************************************************
    Private Sub oVehS_findVehicleSpecificationsCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.findVehicleSpecificationsCompletedEventArgs) Handles oVehS.findVehicleSpecificationsCompleted
        CloseProgress()
        If e.Error IsNot Nothing Then
            GetExceptionError(e.Error)
        Else

            ' The details holder is created here, but _oVehicle is written without such a check.
            If _oVehicleDetails Is Nothing Then
                _oVehicleDetails = New WLVEH.Vehicle
            End If
            _oFSDescription = e.Result

            ' Items and ItemsElementName are copied separately, and only when present. A missing
            ' array keeps the earlier value in both holders.
            If e.vehicle.Items IsNot Nothing Then
                _oVehicle.Items = e.vehicle.Items
                _oVehicleDetails.Items = e.vehicle.Items
            End If

            If e.vehicle.ItemsElementName IsNot Nothing Then
                _oVehicle.ItemsElementName = e.vehicle.ItemsElementName
                _oVehicleDetails.ItemsElementName = e.vehicle.ItemsElementName
            End If

            ' Raised after both holders are updated, so listeners see the new vehicle data.
            RaiseEvent GetVehicleDescriptionForDisplay(e.Result)

        End If
    End Sub

    '******************************************************************************
    'Method Name    :   oVehS_getVehicleDescriptionCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.getVehicleDescriptionCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oVehS_getVehicleDescriptionCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.getVehicleDescriptionCompletedEventArgs) Handles oVehS.getVehicleDescriptionCompleted
        CloseProgress()
        If e.Error IsNot Nothing Then
            GetExceptionError(e.Error)
        Else
            ' Unlike the specifications handler, this one leaves the vehicle holders unchanged.
            _oFSDescription = e.Result
            RaiseEvent GetVehicleDescriptionForDisplay(e.Result)
        End If
    End Sub
    '******************************************************************************
    'Method Name    :   oVehS_getVehicleDetailsCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.getVehicleDetailsCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oVehS_getVehicleDetailsCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.getVehicleDetailsCompletedEventArgs) Handles oVehS.getVehicleDetailsCompleted
        CloseProgress()
        If e.Error IsNot Nothing Then
            ' The message is shown directly, so missing-attribute faults here raise no
            ' MissingVehicleInfo.
            Me.DisplayErrorMessage(e.Error.Message)
        Else
            If _oVehicleDetails Is Nothing Then
                _oVehicleDetails = New WLVEH.Vehicle
            End If

            If e.vehicle.Items IsNot Nothing Then
                _oVehicleDetails.Items = e.vehicle.Items
            End If

            If e.vehicle.ItemsElementName IsNot Nothing Then
                _oVehicleDetails.ItemsElementName = e.vehicle.ItemsElementName
            End If
        End If

    End Sub
    '******************************************************************************
    'Method Name    :   oVehS_getVehicleSummaryCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.getVehicleSummaryCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oVehS_getVehicleSummaryCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.getVehicleSummaryCompletedEventArgs) Handles oVehS.getVehicleSummaryCompleted
        CloseProgress()
        If e.Error IsNot Nothing Then
            Me.DisplayErrorMessage(e.Error.Message)
        Else
            ' Replaces the whole vehicle, dropping any items merged in by the specifications
            ' handler. An error keeps the old vehicle.
            _oVehicle = e.vehicle
        End If
    End Sub


    '******************************************************************************
    'Method Name    :   oVehS_isValidCompleted
    'Input Params   :   ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.isValidCompletedEventArgs
    'Called From    :   none
    'Called Methods :   none
    'Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub oVehS_isValidCompleted(ByVal sender As Object, ByVal e As CQInformationServerCtrl.WLVEH.isValidCompletedEventArgs) Handles oVehS.isValidCompleted
        CloseProgress()
        ' The success result is ignored; only an error produces output.
        If e.Error IsNot Nothing Then
            Me.DisplayErrorMessage(e.Error.Message)
        End If

    End Sub


    '******************************************************************************
    'Method Name    :   GetExceptionError
    'Input Params   :   ByVal eErr As System.Exception
    'Called From    :   
    '                   oPartS_findItemsByCategoryCompleted
    '                   oCatS_searchItemTypesCompleted
    '                   oPartS_searchPartNumbersCompleted
    '                   oPartS_findItemsByItemTypeCompleted
    '                   oVehS_getVehicleDescriptionCompleted
    '                   oVehS_findVehicleSpecificationsCompleted
    '                   oVehS_findVehiclesByVINCompleted
    '                   oVehS_findVehicleCompleted
    'Called Methods :   DisplayErrorMessage
    '                   VehicleException
    'Created By     :   ALL    Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub GetExceptionError(ByVal eErr As System.Exception)
        ' Sorts a fault into one of three outcomes. An immediate MissingVehicleInfo comes for the
        ' first core attribute found. A MissingVehicleInfo for the first queued attribute comes
        ' when any other attribute is found in the message or the fault detail. A plain error
        ' message comes otherwise. Nothing happens for a Nothing exception.
        Dim iCount As Integer = 0
        Dim bVehException As Boolean = False
        Dim sACESAttrName As String
        Dim asACESAttr() As String
        Dim ACESAttrVal As Object
        Dim ACESAttr As Object


        If Not eErr Is Nothing Then
            ' In extended debug mode the full message, inner exception and source are shown first.
            ' The normal handling below still runs.
            If Main.UseExtendedDebugMsg = Main.eCQSB_USE_DEBUG_MSG.eCQSB_USE_DEBUG_MSG_USE Then
                MessageBox.Show("Message: " + eErr.Message + " InnerException:" + If(eErr.InnerException Is Nothing, "", eErr.InnerException.ToString()) + " Source:" + eErr.Source)
            End If

            ' The message is read as a bracketed, comma-separated list of enum names. For example,
            ' "[year,model]" becomes the pieces "year" and "model". Pieces are compared exactly,
            ' without trimming.
            sACESAttrName = Replace(eErr.Message.ToString(), "[", "")
            sACESAttrName = Replace(sACESAttrName, "]", "")
            asACESAttr = Split(sACESAttrName, ",")
            ' Pieces are checked in message order against every ACESAttribute name.
            For iCount = 0 To UBound(asACESAttr)
                For Each ACESAttr In System.Enum.GetValues(GetType(WLVEH.ACESAttribute))
                    ACESAttrVal = ACESAttr
                    If ACESAttrVal.ToString() = asACESAttr(iCount) Then
                        ' Year, make, model, submodel and engineBase raise the event at once and
                        ' end the method. With "[year,model]" only year is reported, and no queue
                        ' entry is made.
                        If ACESAttrVal = WLVEH.ACESAttribute.year Then
                            RaiseEvent MissingVehicleInfo(ACESAttrVal)
                            Exit Sub
                        ElseIf ACESAttrVal = WLVEH.ACESAttribute.make Then
                            RaiseEvent MissingVehicleInfo(ACESAttrVal)
                            Exit Sub
                        ElseIf ACESAttrVal = WLVEH.ACESAttribute.model Then
                            RaiseEvent MissingVehicleInfo(ACESAttrVal)
                            Exit Sub
                        ElseIf ACESAttrVal = WLVEH.ACESAttribute.submodel Then
                            RaiseEvent MissingVehicleInfo(ACESAttrVal)
                            Exit Sub
                        ElseIf ACESAttrVal = WLVEH.ACESAttribute.engineBase Then
                            RaiseEvent MissingVehicleInfo(ACESAttrVal)
                            Exit Sub
                        Else
                            ' Any other matching attribute is queued and scanning goes on, so
                            ' several can be queued from one message.
                            AddToMissingVehQualCol(ACESAttrVal)
                            bVehException = True

                        End If
                    End If
                Next
            Next

            ' The fault detail is only parsed when the message named no attribute other than the
            ' five core ones.
            If Not bVehException Then
                bVehException = VehicleException(eErr)
            End If

            If bVehException Then
                ' Reports the oldest queued attribute. It may differ from the one just found if
                ' earlier attributes are still in the queue.
                RaiseEvent MissingVehicleInfo(_ColMissingVehQual(1))
            Else
                ' Faults that name no known attribute reach the user as plain text.
                Me.DisplayErrorMessage(eErr.Message)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Handles only an exact ambiguous-vehicle fault message. It reads one attribute name from the
    ''' SOAP fault detail XML, queues it if it matches an ACESAttribute name (core attributes
    ''' included), and returns whether it did.
    ''' </summary>
    Private Function VehicleException(ByVal eErr As System.Exception) As Boolean
        Dim iStartPos, iEndPos As Integer
        Dim sACESAttr As String
        Dim ACESAttr As Object
        Dim ACESAttrVal As Object
        Dim bVehException As Boolean = False
        If eErr.Message.ToString() = "com.lordarel.ws._2006.services.part.AmbiguousVehicleException: " Then
            ' The cast assumes the fault arrived as a SoapException, since only that type carries
            ' Detail.
            sACESAttr = CType(eErr, SoapException).Detail.InnerXml
            ' 19 is the length of the opening tag, so the start lands on the first character
            ' inside it. InStr is 1-based; for "<ns7:acesAttribute>model</ns7:acesAttribute>" the
            ' start is 20, the end is 25, and Mid takes 5 characters, "model".
            iStartPos = InStr(sACESAttr, "<ns7:acesAttribute>") + 19
            iEndPos = InStr(sACESAttr, "</ns7:acesAttribute>")
            ' Only the first acesAttribute element in the fault detail is read; any later ones are
            ' ignored. Without the element the length is 0, so no attribute matches.
            sACESAttr = Mid(sACESAttr, iStartPos, Math.Max(0, iEndPos - iStartPos))

            For Each ACESAttr In System.Enum.GetValues(GetType(WLVEH.ACESAttribute))
                ACESAttrVal = ACESAttr
                ' The comparison is exact and case-sensitive against the enum names.
                If ACESAttrVal.ToString() = sACESAttr Then
                    AddToMissingVehQualCol(ACESAttrVal)
                    bVehException = True
                End If
            Next
        End If
        Return bVehException
    End Function
    ''' <summary>
    ''' Queues an attribute the service reported missing, once; the attribute name is its key.
    ''' </summary>
    Friend Sub AddToMissingVehQualCol(ByVal oVehQualAttr As WLVEH.ACESAttribute)
        If _ColMissingVehQual Is Nothing Then _ColMissingVehQual = New Collection
        ' Checking the key first avoids the exception Collection.Add throws on a duplicate key,
        ' and it keeps the original queue order.
        If Not _ColMissingVehQual.Contains(oVehQualAttr.ToString) Then
            _ColMissingVehQual.Add(oVehQualAttr, oVehQualAttr.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Drops an attribute from the queue once the user has given it.
    ''' </summary>
    Private Sub RemoveFromMissingVehQualCol(ByVal oVehQualAttr As WLVEH.ACESAttribute)
        ' Nothing to remove before anything has been queued.
        If _ColMissingVehQual Is Nothing Then Exit Sub
        If _ColMissingVehQual.Contains(oVehQualAttr.ToString) Then
            _ColMissingVehQual.Remove(oVehQualAttr.ToString)
        End If
    End Sub


    '******************************************************************************
    'Method Name    :   GetExceptionError1
    'Input Params   :   ByVal eErr As System.Exception
    'Created By     :  Not Used    Created On(dd/mm/yyyy)  : 09/04/2007
    '******************************************************************************
    Private Sub GetExceptionError1(ByVal eErr As System.Exception)
        ' Parses the message the same way as GetExceptionError but queues nothing. Year, make,
        ' model and submodel raise the event and stop. Every other match, engineBase included,
        ' raises the event and scanning continues, so one message can raise several events.
        Dim iCount As Integer = 0
        Dim bVehException As Boolean = False
        Dim sACESAttrName As String
        Dim asACESAttr() As String
        Dim ACESAttrVal As Object
        Dim ACESAttr As Object

        If Not eErr Is Nothing Then
            sACESAttrName = Replace(eErr.Message.ToString(), "[", "")
            sACESAttrName = Replace(sACESAttrName, "]", "")
            asACESAttr = Split(sACESAttrName, ",")
            For iCount = 0 To UBound(asACESAttr)
                For Each ACESAttr In System.Enum.GetValues(GetType(WLVEH.ACESAttribute))
                    ACESAttrVal = ACESAttr
                    If ACESAttrVal.ToString() = asACESAttr(iCount) Then
                        If ACESAttrVal = WLVEH.ACESAttribute.year Or ACESAttrVal = WLVEH.ACESAttribute.make Or ACESAttrVal = WLVEH.ACESAttribute.model Or ACESAttrVal = WLVEH.ACESAttribute.submodel Then
                            RaiseEvent MissingVehicleInfo(ACESAttrVal)
                            Exit Sub
                        Else
                            RaiseEvent MissingVehicleInfo(ACESAttrVal)
                            bVehException = True
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    '******************************************************************************
    'Method Name    :   tvwLab_NodeMouseClick
    'Input Params   :   ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs
    'Created On(dd/mm/yyyy)  : 16/04/2007
    '******************************************************************************
    Private Sub tvwLab_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwLab.NodeMouseClick
        Dim nRow As Integer = 0
        Dim bSubCat As Boolean = False
        Dim oCate As New WLCAT.Category
        Dim oItype As New WLCAT.ItemType
        Dim sAlVin As String = ""
        Dim oVeh As New WLPART.Vehicle
        Dim Verify As Integer = 0
        Dim inPos As Integer
        Dim outPos As Integer
        Dim ircat As WLPART.ItemRequest

        Dim oResItRec() As WLPART.ItemRequest
        Try

            ' Only nodes without children load data. Once a category's subcategories have been
            ' added, clicking it again does nothing. A category that holds only item types reloads
            ' on every click.
            If e.Node.Nodes.Count <> 0 Then
                Exit Sub
            End If
            ' Outside ACC mode, the vehicle must pass VehicleOK before any request is sent.
            If MainMenuMode <> eMainMenuMode.eMainMenuMode_ACC Then
                If Not VehicleOK(oACESAttr) Then RaiseEvent MissingVehicleInfo(oACESAttr) : Exit Sub
            End If
            ' The label shows at most one parent level; for example, a node "Belts" under "Engine"
            ' gives "Category: Engine:Belts".
            If e.Node.Parent Is Nothing Then
                lblLaborSel.Text = "Category: " & e.Node.Text
            Else
                lblLaborSel.Text = "Category: " & e.Node.Parent.Text & ":" & e.Node.Text
            End If
            ' Called before either request that sends _ReqItemTypeType.
            SetReqItemTypeType(eCatAction.eCatAction_Catalog)
            If TypeOf e.Node.Tag Is WLCAT.Category Then
                ' Credentials and policy are set again before every call on the proxy.
                oCatS.SetClientCredential(Of UsernameToken)(UT1)
                oCatS.SetPolicy(oPolicy)
                oCatS.getCategoryAsync(e.Node.Tag.id, 0, 1, _ReqItemTypeType)
                StartProgress("In Progress. Please wait...")
                ' _oCategory is assigned only in oCatS_getCategoryCompleted, and a failed call
                ' clears it.
                If _oCategory Is Nothing Then Exit Sub
                ' Child categories become nodes tagged with their Category, so clicking them later
                ' takes this same branch.
                For nRow = 0 To _oCategory.Items.Length - 1
                    If TypeOf _oCategory.Items(nRow) Is WLCAT.Category Then
                        AddNode(Me.tvwLab, e.Node, _oCategory.Items(nRow).id.ToString, _oCategory.Items(nRow).description, _oCategory.Items(nRow), Nothing)
                    ElseIf TypeOf _oCategory.Items(nRow) Is WLCAT.ItemType Then
                        ' The first item type ends the scan. For items [Cat A, Cat B, ItemType X,
                        ' Cat C], only A and B are added before the item search runs.
                        bSubCat = True
                        Exit For
                    End If
                Next
                e.Node.Expand()
                If bSubCat Then
                    oPartS.SetClientCredential(Of UsernameToken)(UT1)
                    oPartS.SetPolicy(oPolicy)
                    ' Without a summary vehicle, an empty part-service vehicle is sent.
                    If Not _oVehicle Is Nothing Then
                        oVeh.Items = _oVehicle.Items
                        oVeh.ItemsElementName = _oVehicle.ItemsElementName
                    End If
                    oPartS.findItemsByCategoryAsync(WLPART.OrderType.regular, _StoreId, oVeh, e.Node.Tag.id, _ReqItemTypeType, sAlVin)
                    StartProgress("In Progress. Please wait...")
                    grdLab.Rows.Clear()
                    ' Either a failed search (field cleared) or a response without Items1 shows
                    ' the no-items state instead of rows.
                    If _oRespItems Is Nothing Then Me.NoItemsFound(grdLab, tvwPartsViewDet) : Exit Sub
                    If _oRespItems.Items1 Is Nothing Then Me.NoItemsFound(grdLab, tvwPartsViewDet) : Exit Sub
                    For nRow = 0 To _oRespItems.Items1.Length - 1
                        ' Only labor items are shown; other item kinds in the response are
                        ' skipped.
                        If TypeOf _oRespItems.Items1(nRow) Is WLPART.LaborItem Then
                            DisplayLabourResponse(_oRespItems.Items1(nRow))
                        End If
                    Next
                End If
            ElseIf TypeOf e.Node.Tag Is WLCAT.ItemType Then
                ' Item-type searches need a vehicle, so without one the user is asked for the
                ' registration state.
                If IfVehicleIsNothing(_oVehicle) Then RaiseEvent MissingVehicleInfo(WLVEH.ACESAttribute.LicensePlateRegistrationState) : Exit Sub
                oPartS.SetClientCredential(Of UsernameToken)(UT1)
                oPartS.SetPolicy(oPolicy)
                oVeh.Items = _oVehicle.Items
                oVeh.ItemsElementName = _oVehicle.ItemsElementName
                inPos = 0
                outPos = 0
                ' Tag is read late-bound; position and Position name the same member. With no
                ' positions, inPos stays 0, giving one request without a position.
                If e.Node.Tag.position IsNot Nothing Then
                    inPos = UBound(e.Node.Tag.Position)
                End If
                ' One request per position, all sharing the tag's id and type. Three positions
                ' give UBound 2 and requests 0 to 2. An empty position array gives UBound -1, so
                ' no requests are built.
                ReDim oResItRec(inPos)
                For outPos = 0 To inPos
                    ircat = New WLPART.ItemRequest
                    ircat.id = e.Node.Tag.id
                    ircat.type = e.Node.Tag.type
                    If e.Node.Tag.position IsNot Nothing Then
                        ircat.position = e.Node.Tag.position(outPos).id
                    End If
                    oResItRec(outPos) = ircat
                Next
                oPartS.findItemsByItemTypeAsync(WLPART.OrderType.regular, _StoreId, oVeh, oResItRec, sAlVin)
                StartProgress("In Progress. Please wait...")
                ' The grid is emptied before the result is read, so an empty result leaves no
                ' stale rows.
                grdLab.Rows.Clear()
                If _oRespItems Is Nothing Then Me.NoItemsFound(grdLab, tvwPartsViewDet) : Exit Sub
                If _oRespItems.Items1 Is Nothing Then Me.NoItemsFound(grdLab, tvwPartsViewDet) : Exit Sub
                For nRow = 0 To _oRespItems.Items1.Length - 1
                    If TypeOf _oRespItems.Items1(nRow) Is WLPART.LaborItem Then
                        DisplayLabourResponse(_oRespItems.Items1(nRow))
                    End If
                Next
            End If

        Catch ex As Exception
            ' Any failure in the click, including late-bound access on the tag, is shown as a
            ' message and not rethrown.
            DisplayErrorMessage(ex.Message.ToString())
        End Try
    End Sub

End Class
