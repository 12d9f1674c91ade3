// Shared scripts of the back-office screens.

// Shows a message from the server, its kind (Error, Warning, Info) before the text, in #divMessage.
function ShowError(kind, text) {
    $(function () {
        $('#divMessage').text(kind + ': ' + text).show();
    });
}

// Lets only digits and one decimal point into a box: onkeypress="return numDotOnly(event);".
function numDotOnly(e) {
    var ch = String.fromCharCode(e.which || e.keyCode);
    if (ch >= '0' && ch <= '9') return true;
    var box = e.target || e.srcElement;
    return ch === '.' && box.value.indexOf('.') < 0;
}
