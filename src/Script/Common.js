// Left-pads the number typed in control with zeros to length digits; an empty field stays empty.
function GetNumber(control, length) {
    if (control.value === "") return;
    while (control.value.length < length) control.value = "0" + control.value;
}

// Bill numbers have 6 digits.
function GetBIllNumber(control) {
    GetNumber(control, 6);
}
