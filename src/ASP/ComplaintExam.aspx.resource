
                                <table id="tblComplaintExam" class="TableList">
                                    <thead>
                                        <tr>
                                            <th style="width: 4%;">#</th>
                                            <th class="ColItem">
                                                                                                                                                                                                                                                                
                                            <th>Details</th>
                                            <th style="width: 3%;"></th>
                                        </tr>
                                    </thead>
                                    <tbody>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                      
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                        
                                    <table class="TableList">
                                        <thead>
                                            <tr>
                                                <th>Date and time</th>
                                                                                                                                                                                                                                                                                                                                              <th>Temperature (&deg;)</th>
                                                <th>Pulse</th>
                                                <th>Respiration</th>
                                                <th>BP</th>
                                                <th>Weight</th>
                                                <th>Height</th>
                                                <th>BMI</th>
                                                <th>BSA</th>
                                                <th>Recorded</th>
                                            </tr>
                                        </thead>
                                        <tbody>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                       
                                    <table class="TableList">
                                        <thead>
                                            <tr>
                                                <th>Date and time</th>
                                                <th>HR</th>
                                                <th>Head circumference</th>
                                                <th>Birth weight</th>
                                                <th>Waist</th>
                                                <th>Hip</th>
                                                <th>Mid-arm</th>
                                                <th>Head-neck</th>
                                                <th>Recorded</th>
                                            </tr>
                                        </thead>
                                        <tbody>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                     
                                    <table class="TableList">
                                        <thead>
                                            <tr>
                                                <th>Date and time</th>
                                                <th>SpO2</th>
                                                <th>CRT</th>
                                                <th>Blood glucose</th>
                                                <th>Pain score</th>
                                                <th>EWS</th>
                                                <th>Recorded</th>
                                            </tr>
                                        </thead>
                                        <tbody>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                             
                            <div class="PanelHead">Vitals <span class="VisitDate"></span></div>
                            <div class="PanelBody">
                                                                                                                                                                                                                                                                                                                           
                                    <table class="TableList">
                                        <thead>
                                            <tr>
                                                <th style="width: 4%;">#</th>
                                                                                                                                                                                                                                               <th style="width: 25%;"></th>
                                                <th style="width: 14%;">Date</th>
                                                <th class="ClsType10" style="width: 12%;">Duration</th>
                                                <th>Details</th>
                                            </tr>
                                        </thead>
                                        <tbody>
                                                                                                                                                                                                                                                                      
                            <div class="PanelHead">Previous entries</div>
                            <div class="PanelBody">
                                                                                                                                                                                                                                                                                                                                                                                                                                                                              
        <div id="divFavourites" class="Popup LGBorder" style="display: none;">
            <div class="PopupTitle">Manage Favourites</div>
            <p>The checklist shows the favourite items of doctor <span id="lblFavDoctor"></span> for this screen,
                or all its items when there are none. Done loads it again.</p>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                           
        </div>
        <div id="divItemSettings" class="Popup LGBorder" style="display: none;">
            <table>
                <tr>
                    <td style='width:20%; text-align:right;'>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                     
                    </td>
                </tr>
                <tr>
                    <td>
                                                                                                                                                                 
                    </td>
                </tr>
            </table>
        </div>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                             
            </div>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                    
            </div>
            <div id="divFooterTools">
                                                                                                                                                                                                                             
                                                                                                                                                                                                                                                                                                                                                                                                         <!DOCTYPE html>
<html lang="en">
<head>
    <meta charset="utf-8" />
    <title>Complaints and Exam</title>
    <link rel="icon" href="data:," />
    <link rel="stylesheet" href="../node_modules/jquery-ui/dist/themes/base/jquery-ui.min.css" />
    <style>
        body { font-family: Arial, Helvetica, sans-serif; font-size: 12px; margin: 0; padding: 4px; }
        .TitleDisplay { font-size: 15px; font-weight: bold; padding: 6px 4px; }
        .LGBorder { border: 1px solid #c8c8c8; }
        .TableList { width: 100%; border-collapse: collapse; margin-bottom: 4px; }
        .TableList th { background: #e4ebf2; text-align: left; padding: 4px; }
        .TableList td, .TableData td { padding: 3px 4px; vertical-align: top; }
        .TableList td { border-top: 1px solid #e0e0e0; }
        #tblComplaintExam .ColItem { width: 25%; }
        #tblComplaintExam.WidthAdjustForCmtsAndExam .ColItem { width: 30%; }
        .Mandatory { background: #fff6dc; }
        textarea { min-height: 30px; }
        textarea.DateField { width: 80% !important; }
        .NewButton { padding: 1px 2px; cursor: pointer; }
        #imgTemplateClose { cursor: pointer; }
        .Popup { position: fixed; top: 60px; left: 50%; width: 420px; margin-left: -210px; padding: 10px; background: #fff; z-index: 50; }
        .PopupTitle, .PanelHead { font-weight: bold; padding: 4px; background: #e4ebf2; }
        .PanelHead { margin-top: 6px; cursor: pointer; }
        .TemplateList div { padding: 3px; cursor: pointer; }
        .TemplateList div:hover { background: #e4ebf2; }
        #divFooterTools { overflow: hidden; padding: 6px 0; }
        #btSave { float: right; }
    </style>
    <script src="../node_modules/jquery/dist/jquery.min.js"></script>
    <script src="../node_modules/jquery-ui/dist/jquery-ui.min.js"></script>
    <script>
        // Messages for the doctor; the server's scripts call ShowError and ShowSuccess too.
        function ShowMessage(title, message) {
            $(function () {
                $('<div></div>').text(message).dialog({
                    title: title,
                    modal: true,
                    buttons: { OK: function () { $(this).dialog("close"); } },
                    close: function () { $(this).remove(); }
                });
            });
        }

        function ShowError(title, message) {
            ShowMessage(title, message);
        }

        function ShowSuccess() {
            ShowMessage("Saved", "Saved successfully.");
        }

        function NextPage() {
            var url = $('#txtNextUrl').val();
            if (url) {
                window.location.href = url;
            }
        }

        function CloseWindow() {
            window.close();
        }

        // Date items (DATETEXTBOX) are text areas, to which jQuery UI's date picker does not attach:
        // each gets a button that opens the picker as a dialog, in the item's format (data-dateFormat).
        function DrawPicker() {
            $('.DateField').each(function () {
                var box = $(this);
                if (box.next('.DateButton').length) {
                    return;
                }
                $('<input type="button" class="NewButton DateButton" value="Date" />').insertAfter(box).click(function () {
                    var format = (box.attr('data-dateFormat') || "dd/MM/yyyy").replace("yyyy", "yy").replace("MMM", "M").replace("MM", "mm");
                    var at = $(this).offset();
                    box.datepicker("dialog", box.val(), function (date) {
                        box.val(date).focus();
                    }, { dateFormat: format, changeMonth: true, changeYear: true }, [at.left, at.top + $(this).outerHeight()]);
                });
            });
        }

        function numOnly(event) {
            var key = event.which || event.keyCode;
            return key < 32 || (key >= 48 && key <= 57);
        }

        function SaveLocalStorage(key, value) {
            try {
                window.localStorage.setItem(key, value);
            } catch (e) {
            }
        }

        function GetLocalStorage(key) {
            try {
                return window.localStorage.getItem(key);
            } catch (e) {
                return null;
            }
        }

        // On every load no popup of this page stays open over the new content (Done of the favourites, for one).
        function CheckPopup() {
            $('.Popup').hide();
        }

        // The template search (TemplateDiv) for one details box; InsertEMRTemplate lists the answers.
        var TemplateBox = null, TemplateUrl = "";

        function OpenTemplates(box) {
            if (!box) {
                return;
            }
            TemplateBox = box;
            $('#TemplateDiv .TemplateList').remove();
            $('#txtTemplate').val("");
            $('#TemplateDiv').show();
            $('#txtTemplate').focus();
            InsertEMRTemplate($(box).attr('data-templtype') || "");
        }

        // First load: the handlers, the set-up that every load repeats, the first box to type in.
        $(document).ready(function () {
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                          if ('');
            }
            BindHandlers();
            PageSetup();
            FocusFirstBox();
            // FocusFirstBox names the boxes by .NET's client ids; this finds them under Mono as well.
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                          if ('' == "10") {
                $('#tblComplaintExam textarea[id*=txtDetails]').first().focus();
            }
            else {
                $('#tblComplaintExam [id$=_txtFootDesc]').focus();
            }
            if (window.Sys && Sys.WebForms) {
                Sys.WebForms.PageRequestManager.getInstance().add_endRequest(PageSetup);
            }
        });

                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                             var MenuName = '';

        // Handlers, bound once. Those of controls inside the UpdatePanel are delegated from body,
        // as every postback replaces the panel's content.
        function BindHandlers() {
            document.title = MenuName != "" ? MenuName : $.trim($('#lblTitle').text());

            $('body').on('input', 'textarea', function () {
                AutoHeight(this);
            });

            // Follow up: the hidden button reloads the checklist and the entries for a follow-up visit.
            $('#chkFollowup').change(function () {
                $('#btnFollowup').click();
            });

            // Manage Favourites shows its popup; Done (btnFavClose) posts back and the checklist is loaded again.
            $('body').on('click', '#btnMangeFav', function () {
                $('#divFavourites').show();
            });

            // Templates: double-click a details box (or Manage Template for the last one used), type a word, pick one.
            $('body').on('focusin', '.EMRTemplate', function () {
                TemplateBox = this;
            });
            $('body').on('dblclick', '.EMRTemplate', function () {
                OpenTemplates(this);
            });
            $('body').on('click', '#btnTemplate', function () {
                OpenTemplates($.contains(document, TemplateBox) ? TemplateBox : $('.EMRTemplate')[0]);
            });
            $('body').on('keyup', '#txtTemplate', function () {
                InsertEMRTemplate($(TemplateBox).attr('data-templtype') || "");
            });
            $('body').on('click', '#imgTemplateClose', function () {
                $('#TemplateDiv').hide();
            });
            $('body').on('click', '.TemplateList div', function () {
                var box = $(TemplateBox);
                box.val(box.val() == "" ? $(this).text() : box.val() + "\n" + $(this).text());
                $('#TemplateDiv').hide();
                box.focus();
                AutoHeight(box[0]);
            });

            // Settings: the image shows the two choices (those that apply to this screen); their handlers are below.
            $('#chkShowVitals').after(' <label for="chkShowVitals" style="display: none;">Vitals</label>');
            $('#ChkShowPrev').after(' <label for="ChkShowPrev" style="display: none;">Previous entries</label>');
            $('#imgbtnSettings').attr('title', "Settings").click(function () {
                $('.SettingsChoice').toggle();
            });

            // A panel's heading folds its content; the folded ones are kept per screen type.
            $('body').on('click', '.PanelHead', function () {
                $(this).next().toggle();
                var folded = $('.PanelBody').filter(function () {
                    return this.style.display == "none";
                }).map(function () {
                    return $(this).parent().attr('id');
                }).get();
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                   SaveLocalStorage("EMRCollapseSubDivson_" + '', folded.join(","));
            });

                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                    $('#lblFavDoctor').text('');

            // OBSTETRICS and GYNECOLOGY open their form (data-dynformurl) for this patient and visit.
            $('body').on('click', '.DynFormOpen', function () {
                var url = $(this).attr('data-dynformurl');
                if (!url) {
                    ShowError("Warning", "No form is set up for " + $(this).val() + ".");
                    return;
                }
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                       url = url + (url.indexOf("?") < 0 ? "?" : "&") + "pt_no=" + '';
                window.open(url, "_blank");
            });

            // Save: Alt+S as its label says; a single page closes after saving.
            $('#btSave').attr('accesskey', "s");
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                               if ('' == "Y") {
                $('#btSave').val("Save & Close [Alt+S]");
            }

            // The template page method; its query names the screen that asks.
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                          TemplateUrl = "ComplaintExam.aspx/GetCompaintExamTemplate?Type=" + '';

            // What Enter in the empty footer box asks for, as the .NET handler below says it.
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                         var FootWord = {"1": "Complaint", "2": "Complaint", "3": "Past Medical History", "4": "Past Surgical History"}[''] || "Item";

            // The two settings choices, kept per screen type; then the panels follow them.
            $('#chkShowVitals').change(function () {
                                                                                                                                                                                                                                                                                                                    if (('' == "10") {
                            SaveLocalStorage("EMRShowVitalsInCmptsAndExam", 'Y');
                            SaveLocalStorage("EMRShowPreDataInCmptsAndExam", 'N');
                        }
                        else {
                            SaveLocalStorage("EMRShowVitalsInRepNotes", 'Y');
                        }
                    }
                    else {
                                                                                                                                                                                                                                                                       if ('' == "10") {
                            SaveLocalStorage("EMRShowVitalsInCmptsAndExam", 'N');
                        }
                        else {
                            SaveLocalStorage("EMRShowVitalsInRepNotes", 'N');
                        }
                    }
                }
                ShowPanelsFor(ScreenType);
            });

            $('#ChkShowPrev').change(function () {
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                              if ('' == "1") {
                            SaveLocalStorage("EMRShowPreDataInCFCmpts", 'Y');
                            SaveLocalStorage("EMRShowVitalsInCFCmpts", 'N');
                        }
                    }
                    else {
                                                                                                                                                                                                                                                                                                                                                                                                                      if ('' == "1") {
                            SaveLocalStorage("EMRShowPreDataInCFCmpts", 'N');
                        }
                    }
                }
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                          if (('' == "6") {
                            SaveLocalStorage("EMRShowPreDataInPhysExamination", 'Y');
                        }
                    }
                    else {
                                                                                                               if ('' == "6") {
                            SaveLocalStorage("EMRShowPreDataInPhysExamination", 'N');
                        }
                    }
                }
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                          ShowPanelsFor('' == '8') || !$(this).closest('tr').find('[id$=_txtFootPeriod]').length) {
                            $(this).closest('tr').find('[id$=_txtFootItemDesc]').focus();
                        }
                        else {
                            $(this).closest('tr').find('[id$=_txtFootPeriod]').focus();
                        }
                    }
                         else if (('' == '8')) {
                        ShowError("Warning", 'Enter Item');
                    }
                    else {
                        ShowError("Warning", 'Enter ' + FootWord);
                    }
                    return false;
                }
            });

            // The same under Mono, whose footer box has another id; and Enter in any text box must not
            // submit the form (it would press the first image button of the grid).
            $('body').on('keydown', 'input[type=text]', function (event) {
                if (event.keyCode != 13 || this.id == "rptComplaintExam_txtFootDesc") {
                    return;
                }
                event.preventDefault();
                if (/_txtFootDesc$/.test(this.id)) {
                    var row = $(this).closest('tr');
                    if ($(this).val() == "") {
                        ShowError("Warning", 'Enter ' + FootWord);
                    }
                    else if (row.find('[id$=_txtFootPeriod]').length) {
                        row.find('[id$=_txtFootPeriod]').focus();
                    }
                    else {
                        row.find('[id$=_txtFootItemDesc]').focus();
                    }
                }
            });
        }

                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                     var ScreenType = '';

        // Every load, the first and each partial postback's: the set-up of this screen.
        function PageSetup() {
                                                                                                                                                                                                                                                                                                                                                                                             $('.VisitDate').text('');
            DrawPicker();
            $('.EMRTemplate').attr('title', "Double-click for templates");
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                     if ('');
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                            if ('' == "Y") {
                $('.TitleDisplay').hide();
            }
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                       var HasVitals = $.inArray('', ["1", "8", "10"]) >= 0;
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                  var HasPrevious = (('' == "1") ||
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                (''=="10"));
            $('#chkShowVitals, label[for=chkShowVitals]').toggleClass("SettingsChoice", HasVitals);
            $('#ChkShowPrev, label[for=ChkShowPrev]').toggleClass("SettingsChoice", HasPrevious);
            $('#imgbtnSettings').toggle(HasVitals || HasPrevious);
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                    if (('' == "3") || (ScreenType == "4")) {
        $('#tblComplaintExam').toggleClass("WidthAdjustForCmtsAndExam", !$('[id$=_colDuration]').length);
    }
    ShowPanels(CollapseDiv);
        }

        function ShowPanels(CollapseDiv) {
            var ShowVitals, ShowPrevData;
                                     if ('' == "8") {
                ShowVitals = GetLocalStorage("EMRShowVitalsInRepNotes");
            }
            $('#divVitals').toggle(ShowVitals != "N");
            $('#chkShowVitals').prop("checked", ShowVitals != "N");
            $('#divPrevious_Entries').toggle(ShowPrevData != "N");
            $('#ChkShowPrev').prop("checked", ShowPrevData != "N");
            $('.PanelBody').each(function () {
                $(this).toggle($.inArray($(this).parent().attr('id'), (CollapseDiv || "").split(",")) < 0);
            });
        }

        function ShowPanelsFor(Type) {
            ShowPanels(GetLocalStorage("EMRCollapseSubDivson_" + Type));
        }

        // First load only (the server places the focus after its own postbacks).
        function FocusFirstBox() {
                                                                                                                                                                                                   if ('';
            var word = $('#txtTemplate').val();
            $.ajax({
                type: "POST",
                url: TemplateUrl,
                data: JSON.stringify({ ItemWord: word, docode: docode }),
                contentType: "application/json; charset=utf-8",
                dataType: "json",
                success: function (answer) {
                    if ($('#txtTemplate').val() != word) {
                        return;
                    }
                    // This item's templates first, then the others.
                    var templates = $.grep(answer.d, function (t) { return t.ItemSlno == Type; })
                        .concat($.grep(answer.d, function (t) { return t.ItemSlno != Type; }));
                    var list = $('<div class="TemplateList"></div>');
                    $.each(templates, function (i, t) {
                        $('<div></div>').text(t.Desc).appendTo(list);
                    });
                    if (templates.length == 0) {
                        $('<p></p>').text("No template found.").appendTo(list);
                    }
                    $('#TemplateDiv .TemplateList').remove();
                    $('#TemplateDiv').append(list);
                }
            });
        }

        // A text area grows with its text (from MinLength, when given).
        function AutoHeight(o) {
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                           if ('