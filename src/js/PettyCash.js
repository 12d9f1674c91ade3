// Petty Cash Entry: the page's buttons, the print question, the Person/Doc lookup and Search.
// Handlers are delegated from the document, so they keep working when an async postback
// replaces the update panel's contents; a disabled button gets no click.

function postBack(target) {
    __doPostBack(target, '');
}

// Calls a page method of PettyCash.aspx and hands its answer to done.
function pageMethod(name, data, done) {
    $.ajax({ type: 'POST', url: 'PettyCash.aspx/' + name, data: JSON.stringify(data),
        contentType: 'application/json; charset=utf-8', dataType: 'json' }).done(function (r) { done(r.d); });
}

// Prints the entry whose serial is in hdnslno: opens it in the page, which calls the browser's print.
function printEntry() {
    window.open('PettyCash.aspx?pccslno=' + encodeURIComponent($('#hdnslno').val()) + '#print');
}

$(window).on('load', function () {
    if (location.hash === '#print') window.print();
});

function ShowPrintDialog() {
    $('#divconfirmation').dialog({ modal: true, buttons: {
        Yes: function () { $(this).dialog('close'); printEntry(); },
        No: function () { $(this).dialog('close'); }
    } });
}

// The buttons sit in the form: make none of them submit it by itself.
function plainButtons() {
    $('button').attr('type', 'button');
}

function showSearch() {
    $('#divSearch').dialog({ modal: true, width: 700 });
    $('#txtSearch').focus();
}

$(function () {
    $('body').append('<div id="divconfirmation" title="Petty Cash" style="display: none"></div>' +
        '<div id="divSearch" title="Search Petty Cash" style="display: none">' +
        '<input id="txtSearch" class="AppSearchText" placeholder="Petty cash number or description" style="width: 95%" />' +
        '<table id="tblSearch" style="width: 100%"><thead><tr><th>No.</th><th>Date</th><th>Type</th><th>Amount</th>' +
        '<th>Description</th><th></th></tr></thead><tbody></tbody></table></div>');
    plainButtons();
    Sys.WebForms.PageRequestManager.getInstance().add_endRequest(plainButtons);

    $(document)
        .on('click', '#btSave', function () {
            if ($('#hdnedit').val() === 'E') $('#hidReason').val($('#txtreason').val());
            postBack('btnadvsav');
        })
        .on('click', '#btDelete', function () {
            if (!confirm('Delete this petty cash entry?')) return;
            $('#hidReason').val($('#txtreason').val());
            $('#hdnedit').val('D');
            postBack('btnadvsav');
        })
        .on('click', '#btnClear', function () { postBack('btnClr'); })
        .on('click', '#btnClose', function () { window.close(); })
        .on('click', '#btnPrint', printEntry)
        .on('click', '#btnSearch', showSearch)
        .on('keydown', function (e) {
            if (e.altKey && e.which === 83) {
                e.preventDefault();
                $('#btSave').click();
            }
        })
        // Person/Doc: matching doctors while typing; the chosen one's code goes into hdnDocode.
        .on('focus', '#txtdoctor:not(.ui-autocomplete-input)', function () {
            $(this).autocomplete({
                source: function (request, response) {
                    pageMethod('GetDoctors', { prefix: request.term }, function (rows) {
                        response($.map(rows, function (row) { return { label: row[1], value: row[1], code: row[0] }; }));
                    });
                },
                select: function (e, ui) { $('#hdnDocode').val(ui.item.code); },
                change: function (e, ui) { if (!ui.item) $('#hdnDocode').val(''); }
            });
        })
        // Search: the entries that match what is typed; choosing one opens it.
        .on('input', '#txtSearch', function () {
            pageMethod('SearchPettyCash', { text: $(this).val() }, function (rows) {
                var table = $('#tblSearch tbody').empty();
                $.each(rows, function (i, row) {
                    var tr = $('<tr style="cursor: pointer"></tr>').attr('data-slno', row[0]).appendTo(table);
                    $.each(row.slice(1), function (j, value) { $('<td></td>').text(value).appendTo(tr); });
                });
            });
        })
        .on('click', '#tblSearch tbody tr', function () {
            location.href = 'PettyCash.aspx?pccslno=' + encodeURIComponent($(this).attr('data-slno'));
        });
});
