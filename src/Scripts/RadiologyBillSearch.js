// The Radiology Bill Search page's own script: date pickers and the investigation and doctor look-ups.

// ASP.NET AJAX calls this after the page loads and after every partial postback, which replaces the fields.
function pageLoad() {
    $("#txtFromDate, #txtToDate").datepicker({ dateFormat: "dd/mm/yy" });
    lookUp("#txtInvestigation", "#hidInvestigation", "GetInvestigations");
    lookUp("#txtDoctor", "#HidDoctor", "GetDoctors");
}

// Calls the page method name of this page with data; done gets its answer.
function callPageMethod(name, data, done) {
    $.ajax({
        type: "POST", url: "RadiologyBillSearch.aspx/" + name, data: JSON.stringify(data),
        contentType: "application/json; charset=utf-8", dataType: "json",
        success: function (answer) { done(answer.d); }
    });
}

// Offers the names that method matches as field is typed in; the chosen one's code goes into hidden.
function lookUp(field, hidden, method) {
    $(field).autocomplete({
        source: function (request, response) {
            callPageMethod(method, { text: request.term }, function (matches) {
                response($.map(matches, function (name, code) { return { label: name, value: name, code: code }; }));
            });
        },
        select: function (event, ui) { $(hidden).val(ui.item.code); }
    }).on("input", function () {
        if (this.value === "") $(hidden).val("");
    });
}
