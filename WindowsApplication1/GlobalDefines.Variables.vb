' Holds application-wide state as public module fields that every form can read and set: licence
' and feature switches, sync endpoint addresses, capacity limits, lookup caches and translated
' message text. It also has small helpers that build HTML fragments for reports and that act on
' the main forms. The endpoint addresses are composed while the module initializes, from two base
' addresses read from application settings with built-in fallbacks, so the order of the field
' declarations matters. Several helpers read live UI state from default form instances, such as
' the alternating-rows menu check and the currency format combo, and write values into the sales
' invoice and ledger forms.
Imports System.Data.SqlClient
Imports WindowsApplication1.AppDynamicWhatsAppAccess
Imports WindowsApplication1.AppGSTPortal

Partial Module GlobalDefines

    ''' <summary>
    ''' Starts at -1, which no non-negative day count can equal, so it stays distinguishable until a
    ''' real count is assigned.
    ''' </summary>
    Public noOfDaysRemainingForLicense As Integer = -1
    Public isWhatsAppInsalled As String = ""  ' to memorise whether whatsapp is instaleld so that dont test each time on same machine
    Public LicenseVerified As Boolean = False
    Public currentVersion As String = "7.3.0"

    ''' <summary>
    ''' These feature switches start enabled; each is an ordinary public field, so any code can turn
    ''' a feature off at run time for the rest of the session.
    ''' </summary>
    Public allowDuplicateSplit As Boolean = True
    Public allowPayroll As Boolean = True
    Public allowAddons As Boolean = True
    ''' <summary>
    ''' Empty until assigned, so code comparing or sending it must allow for the empty string.
    ''' </summary>
    Public deviceId As String = ""

    Public allowQuickBooksProduction As Boolean = True

    Public isBeginnerMode As Boolean = False

    Public takeCentralizeAutoBackup As Boolean = True

    'check these values when BkWeb Moudle does not work' 
    Public BK_RazorPayKey As String = "YOUR_RAZORPAY_KEY"
    Public BK_RazorPaySecretKey As String = "YOUR_RAZORPAY_SECRET"


    ''' <summary>
    ''' Module-level flags like these hold one value for the whole process, and any form or thread
    ''' can read them; nothing here synchronizes access.
    ''' </summary>
    Public onlinePaymentModule As Boolean = True

    Public isBKWebModuleEnabled As Boolean = True
    Public isBKWebModeEnabled As Boolean = False
    Public createLogForBKWeb As Boolean = False

    ''' <summary>
    ''' Company display details start empty and hold whatever was last assigned, so they reflect the
    ''' most recently loaded company rather than a per-form copy.
    ''' </summary>
    Public company_Logo As String = ""
    Public company_Signature As String = ""

    Public companyKeyForBKWeb As String = ""

    ''' <summary>
    ''' Defaults to the literal text ALL; any comparison against this field must match that exact
    ''' text and case.
    ''' </summary>
    Public permittedWarehouse As String = "ALL"

    Public eInvoiceGspAppId As String = "YOUR_GSP_APP_ID"
    Public eInvoiceGspAppSecret As String = "YOUR_GSP_APP_SECRET"
    Public eInvoiceQrCodeImageFileName As String = "eInvoiceQrCode.jpg"

    ''' <summary>
    ''' Batch filter labels are compared as plain strings, so the display text and any code that
    ''' checks the chosen filter must use exactly these values.
    ''' </summary>
    Public batchFilterDefault As String = "Default"
    Public batchFilterInStock As String = "In Stock"
    Public batchFilterNothing As String = "Blank Row"

    Public auditTrailReport As String = "Audit Trail Report"

    Public companyEmail As String = ""
    Public companyPhone As String = ""


    ''' <summary>
    ''' Defaults to a named payment mode as plain text; matching code must use the same spelling.
    ''' </summary>
    Public onlinePaymentMode As String = "Cashfree"

    ''' <summary>
    ''' Starts at zero, so it counts nothing until it is explicitly filled.
    ''' </summary>
    Public dbCurrencyCount As Integer = 0

    ''' <summary>
    ''' Set to Now once, when the module's fields are first initialized, not each time a form opens;
    ''' it keeps that timestamp until reassigned.
    ''' </summary>
    Public VisibleExpiryDate As Date = Now

    Public deleteRecurringVouchers As Boolean = True


    ''' <summary>
    ''' Partner details all start empty and are only meaningful after being filled; empty strings
    ''' stand for not known.
    ''' </summary>
    Public partnerName As String = ""
    Public partnerCompanyName As String = ""
    Public partnerContactNumber As String = ""
    Public partnerEmailId As String = ""
    Public partnerAddress As String = ""
    Public partnerWhatsappNumber As String = ""

    ''' <summary>
    ''' Version and release-note fields start empty; comparisons against an empty version string
    ''' must be handled by whoever reads them.
    ''' </summary>
    Public BK_Latest_Version As String = ""
    Public BK_Latest_Beta_Version As String = ""
    Public BK_Latest_Whats_New As String = ""
    Public BK_Latest_Beta_Whats_New As String = ""
    Public BK_Latest_Version_Download_Link As String = ""
    Public BK_Latest_Version_Download_Beta_Link As String = ""
    Public BK_Minimum_Allowed_Version As String = ""

    Public BK_Minimum_Version_Message As String = ""


    ''' <summary>
    ''' Offer title, text and link start empty, so an offer should only be shown once these have
    ''' been filled.
    ''' </summary>
    Public BK_Offer_Title As String = ""
    Public BK_Offer_Text As String = ""
    Public BK_Offer_URL As String = ""

    ''' <summary>
    ''' Declared without an As clause, so under Option Strict Off its type is Object holding a
    ''' string.
    ''' </summary>
    Public urlForLocalAppServer = "http://127.0.0.1:3045"

    ''' <summary>
    ''' The two-operand If returns the setting when it is not Nothing and the fallback otherwise. A
    ''' missing key gives the fallback, but a key that is present with an empty value gives an empty
    ''' string, and every endpoint built from it becomes just its bare path segment, such as item.
    ''' </summary>
    Public baseHTTP_URLForBKWeb As String = If(Configuration.ConfigurationManager.AppSettings("baseHTTP_URLForBKWeb"), "http://sync.vendor.example/v1/")
    Public baseHTTPS_URLForBKWeb As String = If(Configuration.ConfigurationManager.AppSettings("baseHTTPS_URLForBKWeb"), "https://sync.vendor.example/v1/")

    ''' <summary>
    ''' Each endpoint is concatenated once, while the module initializes. VB runs field initializers
    ''' in textual order, so these must stay below the base addresses; moved above them, the base
    ''' would still be Nothing and only the path would remain. Reassigning a base address later does
    ''' not rebuild these strings.
    ''' </summary>
    Public urlAPIforSigleSeriesInvoice As String = baseHTTP_URLForBKWeb + "manageinsertserial"
    Public urlAPIforCreateUpdateAndDeleteItem As String = baseHTTP_URLForBKWeb + "item"
    Public urlAPIforRegisteringCompanyForSigleSeries As String = baseHTTP_URLForBKWeb + "registerserial"
    Public urlAPIforUpdatingSingleSeries As String = baseHTTP_URLForBKWeb + "registerserialnew"
    Public urlAPIforCreateUpdateAndDeleteService As String = baseHTTP_URLForBKWeb + "service"
    ''' <summary>
    ''' The trailing slash means callers append a further segment after this path; the base address
    ''' itself must end with a slash for the joins to form a valid path.
    ''' </summary>
    Public urlAPIforCreateUpdateAndDeleteAccount As String = baseHTTP_URLForBKWeb + "accountdetails/"
    Public urlAPIforCreateUpdateAndDeleteUOM As String = baseHTTP_URLForBKWeb + "unitsmeasure"
    Public urlAPIforCreateUpdateAndDeleteWareHouse As String = baseHTTP_URLForBKWeb + "warehouse"
    Public urlAPIforCreateTaxAcc As String = baseHTTP_URLForBKWeb + "tax"
    Public urlAPIforCreateUpdateAndDeleteStock As String = baseHTTP_URLForBKWeb + "stock"
    Public urlAPIforCreateTaxGroup As String = baseHTTP_URLForBKWeb + "taxgroup"
    Public urlAPIforCreateUpdateAndDeleteItemCategory As String = baseHTTP_URLForBKWeb + "itemcategory"
    Public urlAPIforCreateUpdateAndDeleteItemSubCategory As String = baseHTTP_URLForBKWeb + "itemsubcategory"
    ''' <summary>
    ''' From here the voucher, company-base, settings and audit-log endpoints use the HTTPS base,
    ''' while the master-data and company endpoints use the HTTP base; the two settings can point to
    ''' different hosts.
    ''' </summary>
    Public urlAPIforCreateUpdateAndDeletePOSOVoucher As String = baseHTTPS_URLForBKWeb + "posovoucher/"
    Public urlAPIforCreateUpdateAndDeleteVoucher As String = baseHTTPS_URLForBKWeb + "voucher"
    Public urlAPIforBulkDeleteVoucher As String = baseHTTPS_URLForBKWeb + "bulkdeletevoucher"
    Public urlAPIforCreateCompanyBase As String = baseHTTPS_URLForBKWeb + "createcompanybase"
    Public urlAPIforSettings As String = baseHTTPS_URLForBKWeb + "settings"
    Public urlAPIforSettings2 As String = baseHTTPS_URLForBKWeb + "settings2"
    Public urlAPIforAuditLog As String = baseHTTPS_URLForBKWeb + "auditlog"

    Public urlAPIforCreateUpdateAndDeletePasswords As String = baseHTTPS_URLForBKWeb + "password"

    ''' <summary>
    ''' These two also use the HTTP base, unlike the voucher and settings group just above.
    ''' </summary>
    Public urlAPIforCreateAndUpdateCompany As String = baseHTTP_URLForBKWeb + "company"
    Public urlAPIToInsertLoginLogoutAuditLog As String = baseHTTP_URLForBKWeb + "insertloginout"

    ''' <summary>
    ''' These endpoints each read their own setting key and do not depend on either base address, so
    ''' changing a base address leaves them unchanged.
    ''' </summary>
    Public urlAPIToVerifyEmailId As String = If(Configuration.ConfigurationManager.AppSettings("urlAPIToVerifyEmailId"), "https://partner.vendor.example/emailverify")
    Public urlAPIToRegisterEmailId As String = If(Configuration.ConfigurationManager.AppSettings("urlAPIToRegisterEmailId"), "https://vendor.example/cake2/users/add.json")

    Public urlAPIToCreateMfgTemplate As String = If(Configuration.ConfigurationManager.AppSettings("urlAPIToCreateMfgTemplate"), "https://sync.vendor.example/v1/refdoc")


    ''' <summary>
    ''' Voucher type and subtype are handed between forms through these shared fields, so they must
    ''' be set before the create-voucher path reads them and hold stale values afterwards until
    ''' overwritten.
    ''' </summary>
    Public voucherTypeForCreateVoucher As String = ""
    Public voucherSubTypeForCreateVoucher As String = ""

    Public makeRecurringVoucher As Boolean = False

    ''' <summary>
    ''' Starts False, so any reader sees failure unless a creation step sets it to True.
    ''' </summary>
    Public createVoucherResult As Boolean = False

    Public invoiceVid As String = ""

    ''' <summary>
    ''' Upper limits for list sizes; being public fields rather than constants, they can be changed
    ''' at run time, which would affect any array sized from them afterwards.
    ''' </summary>
    Public MAX_INV_LIST As Integer = 12000
    Public MAX_ACCOUNT_NAMES As Integer = 12000
    Public MAX_SERVICE As Integer = 1000
    Public MAX_UNITS_OF_MEASURE As Integer = 2000
    Public MAX_TAX_LIST As Integer = 500
    Public MAX_ACCOUNT_TYPE As Integer = 50
    Public MAX_WAREHOUSE As Integer = 50


    ''' <summary>
    ''' Built once from the per-user local application data folder, joined with a Windows backslash
    ''' separator.
    ''' </summary>
    Public appSettingFilePath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\JCExt-enUS.lst"

    Public isTemplateForKenya As Boolean = False

    ''' <summary>
    ''' Starts as True and stays so unless code changes it.
    ''' </summary>
    Public isWindowsPlatform As Boolean = True

    ''' <summary>
    ''' Defaults to True, so until a connectivity check sets it False, code trusting this field
    ''' assumes the network is up.
    ''' </summary>
    Public isInternetWorking As Boolean = True

    ''' <summary>
    ''' Licence holder details start empty and are filled once the licence is read; empty means not
    ''' yet known.
    ''' </summary>
    Public _lic_name As String = ""
    Public _lic_compName As String = ""
    Public _lic_contactNumber As String = ""
    Public _lic_email As String = ""
    Public _lic_taxNo As String = ""
    Public _lic_loginUserId As String = ""
    Public _lic_country As String = ""


    Public firstAccount As String = ""
    Public firstItem As String = ""

    ''' <summary>
    ''' The empty Dictionary only seeds the Hashtable; Hashtable stores plain Object keys and
    ''' values, so the Dictionary's type parameters are not enforced. Reading a missing key returns
    ''' Nothing instead of throwing.
    ''' </summary>
    Public itemCompoundUnitHashMap As Hashtable = New Hashtable(New Dictionary(Of String, compoundUnitStruct))
    Public secondryLanguageHashMap As Hashtable = New Hashtable(New Dictionary(Of String, String))  'This hash map stores Language Item (key) with their respective Language Text (value)

    ''' <summary>
    ''' Translated once, at module initialization, so these captions reflect the language map as it
    ''' stood then. secondryLanguageHashMap is declared above, so it already exists when these run;
    ''' moving these lines above it would translate against an uninitialized map.
    ''' </summary>
    Public _msgBoxOperationSuccess As String = convertToSecondryLanguage("operation_success")
    Public _msgBoxOperationFailed As String = convertToSecondryLanguage("operation_failed")

    ' GCC GSt VATs
    Public is_VAT_GCC_Company As Boolean = False
    ''' <summary>
    ''' Both start False, so GCC VAT handling and its QR code stay off unless a company setting
    ''' turns them on.
    ''' </summary>
    Public display_GCC_eInvoice_QRcode As Boolean = False

    ''' <summary>
    ''' Like the other caches here, this Hashtable returns Nothing for a missing key, so lookups
    ''' must check for Nothing before using the value.
    ''' </summary>
    Public updatedVidFromBkWebForDgView As Hashtable = New Hashtable(New Dictionary(Of String, String))

    ''' <summary>
    ''' Maps a string key to a Date; it starts empty and only holds what has been added during the
    ''' session.
    ''' </summary>
    Public sqliteToDisplayDateHashMap As Hashtable = New Hashtable(New Dictionary(Of String, Date))

    ''' <summary>
    ''' Keyed the other way round, Date to string, so it cannot be looked up by the string form.
    ''' </summary>
    Public nepaliDateHashMap As Hashtable = New Hashtable(New Dictionary(Of Date, String))

    'AUto Sync english text
    Public _auto_sync_dropbox_not_installed As String = ""
    ''' <summary>
    ''' These sync messages start empty; any message shown before they are assigned appears blank.
    ''' </summary>
    Public _auto_sync_dropbox_not_linked As String = ""
    Public _auto_sync_dropbox_already_linked_enable_sync As String = ""
    Public _auto_sync_dropbox_enable_syncing As String = ""
    Public _auto_sync_dropbox_disable_syncing As String = ""
    Public _auto_sync_use_same_dropbox_account As String = ""
    Public _auto_sync_link_doesnt_work As String = ""
    Public _auto_sync_either_dropbox_or_internet_not_working As String = ""
    Public _auto_sync_either_dropbox_or_internet_not_working_user As String = ""

    'Style for making reports editable
    Public editableStyle As String = "
<style>
*[contenteditable]:hover, *[contenteditable]:focus, td:hover *[contenteditable], td:focus *[contenteditable] { background: #AF0; box-shadow: 0 0 1em 0.5em #AF0; }
*[contenteditable] { cursor: pointer; }
span[contenteditable] { display: inline-block; }
</style>"

    'Script for filtering, searching and totalling report tables
    Public filterJavaScriptWithSearchAndTotal As String = "    <script>
			function attachFilter(table, filterRow) {
               table.filterRow = filterRow;
                if(table.rows.length > 0) {
                    var filterRow = table.insertRow(table.filterRow);
                    for(var i = 0; i < table.rows[table.filterRow + 1].cells.length; i++) {
                        var c = document.createElement(""TH"");
                        table.rows[table.filterRow].appendChild(c);
                        var opt = document.createElement(""select"");
                        opt.onchange = filter;
                        c.appendChild(opt);
                    }
                    table.fillFilters = fillFilters;
                    table.inFilter = inFilter;
                    table.buildFilter = buildFilter;
                    table.showAll = showAll;
                    table.detachFilter = detachFilter;
                    table.filterElements = new Array();
                    table.fillFilters();
                    table.filterEnabled = true;
                    table.searchTable = searchTable;
                }
            }
            
            function detachFilter() { if(this.filterEnabled) {
                    this.showAll(); this.deleteRow(this.filterRow); this.filterEnabled = false;
                } }
          
            function inFilter(col) {
                for(var i = 0; i < this.filterElements.length; i++)   if(this.filterElements[i].index == col) return true;
                return false;
            }
            
            function fillFilters() {
                for(var col = 0; col < this.rows[this.filterRow].cells.length; col++) if(!this.inFilter(col))  this.buildFilter(col, ""All"");
            }
         
            function buildFilter(col, setValue) {
                var opt = this.rows[this.filterRow].cells[col].firstChild;
                while(opt.length > 0) opt.remove(0);
                var values = new Array();
                for(var i = this.filterRow + 1; i < this.rows.length; i++) {
                    var row = this.rows[i];
                    if(row.style.display != ""none"" && row.className != ""noFilter"")
                        values.push(row.cells[col].innerHTML.toLowerCase());
                }
                values.sort();
                
                var value;
                for(var i = 0; i < values.length; i++)
                    if(values[i].toLowerCase() != value) {
                        value = values[i].toLowerCase();
                        opt.options.add(new Option(values[i], value));
                    }
               opt.options.add(new Option(""All"", ""All""), 0);
               if(setValue != undefined)
                   opt.value = setValue;
               else
                   opt.options[0].selected = true;
           }
           
           function filter()
           {
               var table = this;
               while(table.tagName.toUpperCase() != ""TABLE"")
                   table = table.parentNode;
               var filterIndex = this.parentNode.cellIndex;
               var filterText = table.rows[table.filterRow].cells[filterIndex].firstChild.value;
               var bFound = false;
               
               for(var i = 0; i < table.filterElements.length; i++)
                   if(table.filterElements[i].index == filterIndex) {
                       bFound = true;
                       if(filterText == ""All"")
                           table.filterElements.splice(i, 1);
                       else
                           table.filterElements[i].filter = filterText;
                       break;
                   }
               if(!bFound) {
                   var obj = new Object();
                   obj.filter = filterText;
                   obj.index = filterIndex;
                   table.filterElements.push(obj);
               }
               table.showAll();
               if(document.getElementById('searchText').value != """")
                   searchTable();       
    
               filterElements(table);
			   getAmountTotal();
           }

           function filterElements(table){
                for(var i = 0; i < table.filterElements.length; i++)
                    {
                        table.buildFilter(table.filterElements[i].index, table.filterElements[i].filter);
                        for(var j = table.filterRow + 1; j < table.rows.length; j++)
                        {
                            var row = table.rows[j];
                            if(table.style.display != ""none"" && row.className != ""noFilter"")
                                if(table.filterElements[i].filter != row.cells[table.filterElements[i].index].innerHTML.toLowerCase())
                                    row.style.display = ""none"";
                                
                        }
                    }
                table.fillFilters();
           }

           function searchTable(){
                var searchText = document.getElementById('searchText').value.toLowerCase();
                var targetTable = document.getElementById('itemBody');
                var table = document.getElementById('itemTable');
                var targetTableColCount;
                //Loop through table rows
                for (var rowIndex = 0; rowIndex < targetTable.rows.length; rowIndex++) {
                    var rowData = '';

                    //Get column count from header row
                    if (rowIndex == 0) {
                    targetTableColCount = targetTable.rows.item(rowIndex).cells.length;
                    continue; //do not execute further code for header row.
                    }
                            
                    //Process data rows. (rowIndex >= 1)
                    for (var colIndex = 0; colIndex < targetTableColCount; colIndex++) {
                        rowData += targetTable.rows.item(rowIndex).cells.item(colIndex).textContent.toLowerCase().trim();
                    }

                    //If search term is not found in row data
                    //then hide the row, else show
                    if (rowData.indexOf(searchText) == -1)
                        targetTable.rows.item(rowIndex).style.display = 'none';
                    else
                        targetTable.rows.item(rowIndex).style.display = 'table-row';
                }
                if(table.filterElements.length > 0){
                    filterElements(table);
                }
                getAmountTotal();
           }
		   
		   function getAmountTotal(){
			var amountInputs = document.querySelectorAll('.amount');
			var total = 0;
			for (var i = 0; i < amountInputs.length; i++) {
				if(amountInputs[i].parentElement.style.display != ""none""){
					total += parseFloat(amountInputs[i].innerText);				
				}
			}
			document.getElementById('total').innerText = total.toFixed(2);
		   }
           function showAll() {for(var i = this.filterRow + 1; i < this.rows.length; i++) this.rows[i].style.display = """"; }
      </script>
  "

    'Script for filtering report tables
    Public filterJavaScript As String = "<script>
function attachFilter(table, filterRow) {
      table.filterRow = filterRow;
       if(table.rows.length > 0) {
           var filterRow = table.insertRow(table.filterRow);
           for(var i = 0; i < table.rows[table.filterRow + 1].cells.length; i++) {
               var c = document.createElement(""TH"");
              table.rows[table.filterRow].appendChild(c);
              var opt = document.createElement(""select"");
              opt.onchange = filter;
               c.appendChild(opt);
           }
           table.fillFilters = fillFilters;
           table.inFilter = inFilter;
           table.buildFilter = buildFilter;
           table.showAll = showAll;
           table.detachFilter = detachFilter;
           table.filterElements = new Array();
           table.fillFilters();
           table.filterEnabled = true;
       }
   }
   
   function detachFilter() { if(this.filterEnabled) {
           this.showAll(); this.deleteRow(this.filterRow); this.filterEnabled = false;
       } }
 
   function inFilter(col) {
       for(var i = 0; i < this.filterElements.length; i++)   if(this.filterElements[i].index == col) return true;
       return false;
   }
   
   function fillFilters() {
       for(var col = 0; col < this.rows[this.filterRow].cells.length; col++) if(!this.inFilter(col))  this.buildFilter(col, ""(all)"");
   }

   function buildFilter(col, setValue) {
       var opt = this.rows[this.filterRow].cells[col].firstChild;
       while(opt.length > 0) opt.remove(0);
       var values = new Array();
       for(var i = this.filterRow + 1; i < this.rows.length; i++) {
           var row = this.rows[i];
           if(row.style.display != ""none"" && row.className != ""noFilter"")
               values.push(row.cells[col].innerHTML.toLowerCase());
       }
       values.sort();
       
       var value;
       for(var i = 0; i < values.length; i++)
           if(values[i].toLowerCase() != value) {
               value = values[i].toLowerCase();
               opt.options.add(new Option(values[i], value));
           }
      opt.options.add(new Option(""(all)"", ""(all)""), 0);
      if(setValue != undefined)
          opt.value = setValue;
      else
          opt.options[0].selected = true;
  }
  
  function filter()
  {
      var table = this;
      while(table.tagName.toUpperCase() != ""TABLE"")
          table = table.parentNode;
      var filterIndex = this.parentNode.cellIndex;
      var filterText = table.rows[table.filterRow].cells[filterIndex].firstChild.value;
      var bFound = false;
      
      for(var i = 0; i < table.filterElements.length; i++)
          if(table.filterElements[i].index == filterIndex) {
              bFound = true;
              if(filterText == ""(all)"")
                  table.filterElements.splice(i, 1);
              else
                  table.filterElements[i].filter = filterText;
              break;
          }
      if(!bFound) {
          var obj = new Object();
          obj.filter = filterText;
          obj.index = filterIndex;
          table.filterElements.push(obj);
      }
      table.showAll();
      for(var i = 0; i < table.filterElements.length; i++)
      {
          table.buildFilter(table.filterElements[i].index, table.filterElements[i].filter);
          for(var j = table.filterRow + 1; j < table.rows.length; j++)
          {
              var row = table.rows[j];
              if(table.style.display != ""none"" && row.className != ""noFilter"")
                  if(table.filterElements[i].filter != row.cells[table.filterElements[i].index].innerHTML.toLowerCase())
                      row.style.display = ""none"";
          }
      }
      table.fillFilters();
  }
  function showAll() {for(var i = this.filterRow + 1; i < this.rows.length; i++) this.rows[i].style.display = """"; }
</script>"

    'style for alternate colour rows in table
    Public ReadOnly Property returnAlternateRowColorInTable(Optional ByVal allowColor As Boolean = True) As String
        Get
            ' The stripe style is returned only when the main menu's alternating-rows item is
            ' checked and the caller passes allowColor True. And evaluates both operands, so the
            ' menu item is always read even when allowColor is False.
            If frmNewMainMenu.DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Checked = True And allowColor = True Then
                ' nth-child(2n) shades every even row, so the header row counts as row one when it
                ' sits in the same table body.
                Return "<style> tr:nth-child(2n) { background-color: #f2f2f5; }</style>"
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' A zero-height paragraph that forces the following content onto a new printed page.
    ''' </summary>
    Public ReadOnly Property returnPageBreak() As String
        Get
            Return "<p style='page-break-after: always;'></p>"
        End Get
    End Property

    ''' <summary>
    ''' Opens a shaded, bold, upper-cased row; callers must close it with their own tr end tag.
    ''' </summary>
    Public ReadOnly Property returnTRInHTMLReport() As String
        Get
            Return "<tr style=""background-color:#C9C9C9;font-weight:bold;text-transform: uppercase;"">"
        End Get
    End Property

    'for rendering second line in bills
    Public ReadOnly Property returnTDInHTMLReport(alignment As Integer, Optional ByVal width As Integer = 0,
                                                  Optional ByVal fontSize As Integer = 14, Optional ByVal rowSpan As Integer = 1,
                                                  Optional colSpan As Integer = 1, Optional isWidthInPercent As Boolean = False) As String
        Get
            ' Despite its name, this property returns an opening th header cell, not a td.
            ' Attributes are added only when they differ from their defaults, so a default call
            ' produces no width, rowspan or colspan attributes.
            Dim widthString As String = ""

            If width <> 0 Then
                ' With width 40 and isWidthInPercent True this yields width=40%; with False it
                ' yields width=40, read by the browser as pixels.
                widthString = " width=" & width & IIf(isWidthInPercent = True, "%", "")
            End If

            Dim rowSpanString As String = ""
            If rowSpan <> 1 Then
                rowSpanString = " rowspan=" & rowSpan
            End If

            Dim colSpanString As String = ""
            If colSpan <> 1 Then
                colSpanString = " colspan=" & colSpan
            End If

            ' Alignment 0 is left, 1 is centre and 2 is right; any other value falls through to an
            ' empty string, so the caller gets no opening tag.
            If alignment = 0 Then
                Return "<th style='background:#f0f0f0;font-size:" & fontSize & "px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: left;' " & widthString & rowSpanString & colSpanString & ">"
            ElseIf alignment = 1 Then
                Return "<th style='background:#f0f0f0;font-size:" & fontSize & "px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: center;' " & widthString & rowSpanString & colSpanString & ">"
            ElseIf alignment = 2 Then
                Return "<th style='background:#f0f0f0;font-size:" & fontSize & "px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;' " & widthString & rowSpanString & colSpanString & ">"
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Border codes map 0 to left, 2 to right, 3 to top and 4 to bottom; -1 or any other value adds
    ''' nothing. The three border arguments are checked independently and appended in order, so
    ''' passing the same code twice repeats the declaration.
    ''' </summary>
    Public ReadOnly Property returnTDElementInHTMLReport(alignment As Integer, border1 As Integer, Optional ByVal colspan As Integer = 1, Optional ByVal border2 As Integer = -1, Optional ByVal border3 As Integer = -1, Optional paddingLeft As Integer = 0) As String
        Get
            Dim colspanVar As String = ""
            If colspan <> 1 Then
                colspanVar = " colspan=" & colspan
            End If

            Dim border = ""
            ' Example: border1 3 and border2 4 give border-top followed by border-bottom, a cell
            ' ruled above and below.
            If border1 = 3 Then
                border = "border-top:1px solid #ddd;"
            ElseIf border1 = 0 Then
                border = "border-left:1px solid #ddd;"
            ElseIf border1 = 2 Then
                border = "border-right:1px solid #ddd;"
            ElseIf border1 = 4 Then
                border = "border-bottom:1px solid #ddd;"
            End If

            If border2 = 3 Then
                border = border & "border-top:1px solid #ddd;"
            ElseIf border2 = 0 Then
                border = border & "border-left:1px solid #ddd;"
            ElseIf border2 = 2 Then
                border = border & "border-right:1px solid #ddd;"
            ElseIf border2 = 4 Then
                border = border & "border-bottom:1px solid #ddd;"
            End If

            Dim excelcHelp As New AppGSTPortal
            If border3 = 3 Then
                border = border & "border-top:1px solid #ddd;"
            ElseIf border3 = 0 Then
                border = border & "border-left:1px solid #ddd;"
            ElseIf border3 = 2 Then
                border = border & "border-right:1px solid #ddd;"
            ElseIf border3 = 4 Then
                border = border & "border-bottom:1px solid #ddd;"
            End If

            ' A non-zero paddingLeft replaces the whole default padding shorthand, so top, right
            ' and bottom padding are then left at the browser default.
            Dim paddingStr As String = "padding:5px 10px;"
            If paddingLeft <> 0 Then
                paddingStr = "padding-left:" & paddingLeft & "px;"
            End If

            ' The tax label fetched here decides the result. Only when it begins with GSTR does
            ' execution go on to build a cell; for any other label the property returns a line
            ' break and ignores alignment, borders and padding.
            Dim isGst As String = excelcHelp.fetchAccountTax(False, False)
            If isGst.StartsWith("GSTR") Then
                isGst = "<br>"
            Else
                Return "<br>"
            End If

            ' Only alignments 0 (left) and 2 (right) produce a cell; any other alignment,
            ' including 1, yields an empty string.
            If alignment = 0 Then
                Return "<td style='" & paddingStr & "text-align:left;white-space:nowrap;" & border & "' " & colspanVar & ">"
            ElseIf alignment = 2 Then
                Return "<td style='" & paddingStr & "text-align:right;white-space:nowrap;" & border & "' " & colspanVar & ">"
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Passes the voucher's email details into the form named by formName and reveals that form's
    ''' send-email button. A sales invoice receives every field unless the voucher type is Purchase,
    ''' the ledger report receives only the address, and any other form name changes nothing.
    ''' </summary>
    Public Sub fillEmailDetailsInInvoiceForm(vch_no As String, amt As Decimal, _date As Date, emailid As String, v_type As String, formName As String)
        If formName = frmSalesInvoice.Name And v_type <> "Purchase" Then
            frmSalesInvoice.cmdSendEmail.Visible = True
            frmSalesInvoice.vch_no = vch_no
            frmSalesInvoice.amt = amt
            frmSalesInvoice._date = _date
            frmSalesInvoice._emailid = emailid
            frmSalesInvoice._v_type = v_type
        ElseIf formName = frmLedgerReport.Name Then
            frmLedgerReport.cmdSendEmail.Visible = True
            frmLedgerReport._emailid = emailid
        End If

    End Sub


    'Release any object and its memory allocated by the system
    Public Sub releaseObject(ByVal obj As Object)
        ' ReleaseComObject lowers the COM reference count on a runtime callable wrapper; a
        ' failure, for example when obj is not a COM object, is caught so the caller never sees
        ' it.
        Try
            System.Runtime.InteropServices.
                Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Finally runs whether or not the release succeeded, so a full garbage collection is
            ' forced on every call, which can be slow if called often.
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Simulates scrolling by moving every control in the group box except the scroll bar itself by
    ''' the change in scroll position. oldScrollBarValue holds the previous position between calls,
    ''' so it must start matching the bar's initial value.
    ''' </summary>
    Public Sub scrollPanel(p As GroupBox, vScrollBar As VScrollBar)
        For Each ctl As Control In p.Controls
            If TypeOf ctl Is VScrollBar = False Then
                ' Example: with the previous value 0 and the bar now at 30, each control moves up
                ' 30 pixels; scrolling back to 10 then moves them down 20.
                ctl.Top = ctl.Top + oldScrollBarValue - vScrollBar.Value
            End If
        Next
        ' Saving the current position here makes the next call move controls by only the new
        ' change, not the total offset.
        oldScrollBarValue = vScrollBar.Value
    End Sub

    Public Sub sendAnalytics(ec As String, ea As String, Optional el As String = "")
        ' RunWorkerAsync throws if the worker is already running, so while one event is still
        ' being sent, further events are dropped rather than queued.
        If frmNewMainMenu.analyticsThread.IsBusy <> True Then
            ' Start the asynchronous operation.
            Dim analyticsEvent As New AppAPIs.AnalyticsAPIs(ec, ea, el)
            frmNewMainMenu.analyticsThread.RunWorkerAsync(analyticsEvent)
        End If
    End Sub

    ''' <summary>
    ''' Reports whether the open company file is usable. A missing file, or one smaller than 100
    ''' bytes, counts as absent: the stored file name is cleared so later checks of fname see no
    ''' open company, and the user is warned. The result is set through the function name and stays
    ''' True otherwise.
    ''' </summary>
    Public Function checkCompanyFileExists() As Boolean
        checkCompanyFileExists = True
        Dim errcode As String = ""
        If FileIO.FileSystem.FileExists(frmNewMainMenu.fname) = False OrElse FileIO.FileSystem.GetFileInfo(frmNewMainMenu.fname).Length < 100 Then
            checkCompanyFileExists = False
            frmNewMainMenu.fname = ""
            MsgBox(convertToSecondryLanguage("1537") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1537", GlobalDefines_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Nothing happens unless a company file is open. Closing and disposing the default instance
    ''' first means the later ShowDialog reference creates a fresh search form, so it opens without
    ''' leftover state from an earlier search.
    ''' </summary>
    Public Sub showSearchDialog()
        sendAnalytics(analyticsHome, analyticsUniversalSearch)

        If frmNewMainMenu.fname <> "" Then
            frmSearch.Visible = False
            frmSearch.Close()
            frmSearch.Dispose()
            frmSearch.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Maps the number pattern chosen in the main menu's combo box to a culture name; Default uses
    ''' the current culture. Text matching no case leaves the result as an empty string, while an
    ''' exception while reading the combo gives en-US.
    ''' </summary>
    Public Function returnCurrencyFormat() As String
        Dim first As String = ""
        Try
            Select Case frmNewMainMenu.cmbCurrencyFormat.Text
                Case "Default"
                    first = System.Globalization.CultureInfo.CurrentCulture.Name
                Case "123,456,789.89"
                    first = "en-US"
                Case "12,34,56,789.89"
                    ' Example: choosing 12,34,56,789.89 returns hi-IN, whose grouping puts
                    ' separators after the first three digits and then every two.
                    first = "hi-IN"
                Case "123 456 789,89"
                    first = "fr-FR"
                Case "123.456.789,89"
                    first = "de-DE"
                Case "123'456'789.89"
                    first = "it-CH"
            End Select
        Catch ex As Exception
            first = "en-US"
        End Try
        Return first
    End Function
End Module
