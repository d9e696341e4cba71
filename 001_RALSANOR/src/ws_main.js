// Script of the web server's page. The server fills in the bracketed values when it serves it.
var serveVirtualScanner = [SERVE_VIRTUAL_SCANNER_FLAG];
var scannerControl = [SCANNER_CONTROL_FLAG];
var scannerType = '[SCANNER_TYPE]';
var levels = [LEVELS];

// Log in or out: the password form is posted with its fields in X-Custom-Header, and the server
// answers with its cookies and a redirect to the page.
function submitForm(action) {
    var request = new XMLHttpRequest();
    var fields = action === 'login'
        ? 'password=' + document.getElementById('input1').value + '&login=Log In'
        : 'logout=Log Out';
    request.open('POST', '/', true);
    request.setRequestHeader('X-Custom-Header', fields);
    request.onload = function () {
        if (request.responseText.indexOf('Incorrect Password') >= 0) {
            alert('Incorrect Password');
        } else {
            window.location.reload();
        }
    };
    request.send(null);
}
