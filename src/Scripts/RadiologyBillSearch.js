// The Radiology Bill Search page's own script: date pickers, the investigation and doctor look-ups, and
// accepting a bill for radiology.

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

// The keys of the bill that row holds in its hidden fields.
function billOf(row) {
    var field = function (name) { return $(row).find("input[id*=" + name + "_]").val(); };
    return { ptNo: field("hidPtno"), billNo: field("hidBillNo"), billSlno: field("hidBillSlno"), billDate: field("hidBillDate") };
}

// Accepts the clicked row's bill for radiology and shows the order no it gets in that bill's rows.
function CollectSample(row) {
    var bill = billOf(row);
    callPageMethod("CollectSample", bill, function (orderNo) {
        $("tr").filter(function () {
            var other = billOf(this);
            return other.billNo === bill.billNo && other.billSlno === bill.billSlno;
        }).find(".OrdrActnce").text(orderNo);
    });
}
