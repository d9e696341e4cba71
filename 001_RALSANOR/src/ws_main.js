// Script of the web server's page. The server fills in the bracketed values when it serves it.
var serveVirtualScanner = [SERVE_VIRTUAL_SCANNER_FLAG];
var scannerControl = [SCANNER_CONTROL_FLAG];
var scannerType = '[SCANNER_TYPE]';
var levels = [LEVELS];
// The virtual scanner's panel, display and frequency display as Base64 PNG, and the checksums of
// what the page shows: the server answers a poll with only the checksum where nothing changed.
var images = { P: '[IMAGE_PANEL]', D: '[IMAGE_DISPLAY]', F: '[IMAGE_FREQ]' };
var sums = { M: 0, P: 0, D: 0, F: 0 };
var metadataDelay = 0;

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

function send(path) {
    var request = new XMLHttpRequest();
    request.open('GET', path, true);
    request.send(null);
}

function setText(id, text) {
    var element = document.getElementById(id);
    if (element) element.textContent = text;
}

// The sum of the character codes, as the server makes its checksums.
function checksum(text) {
    var sum = 0;
    for (var i = 0; i < text.length; i++) sum += text.charCodeAt(i);
    return sum;
}

// A press on a hot spot of the panel goes to the server as /?control=<id>.
function sendControl(id) {
    send('/?control=' + encodeURIComponent(id));
}

// The Disconnect link of a listener in the client connections table.
function disconnect(instance) {
    send('/?disconnect=' + instance);
    var row = document.getElementById(instance);
    if (row) row.parentNode.removeChild(row);
}

// The display and metadata delay list; the update method box keeps the polls.
function onSelectionChange(element) {
    if (element.id === 'cb2') metadataDelay = element.value;
}

// The virtual scanner's panel, with an area for each hot spot when the visitor may control it, its
// display and its frequency display.
function showScanner() {
    var container = document.getElementById('scannercontainer');
    if (!container || !serveVirtualScanner) return;
    var html = "<map name='panel_map'>";
    if (scannerControl && typeof hotSpots !== 'undefined') {
        for (var i = 0; i < hotSpots.length; i++) {
            if (!hotSpots[i].coords) continue;
            html += "<area id='area_" + hotSpots[i].id + "' shape='" + (hotSpots[i].coords.split(',').length === 3 ? 'circle' : 'rect') +
                "' coords='" + hotSpots[i].coords + "' href='#' onclick=\"sendControl('" + hotSpots[i].id + "');return false;\">";
        }
    }
    container.innerHTML = html + "</map><img id='image_P' usemap='#panel_map' alt='" + scannerType + "'><br><img id='image_D'> <img id='image_F'>";
    showImages();
}

function showImages() {
    for (var key in images) {
        var image = document.getElementById('image_' + key);
        if (image && images[key]) image.src = 'data:image/png;base64,' + images[key];
    }
}

// Every second the page asks for the listeners, the metadata and the mute state (/r_u-1), with
// the virtual scanner's panel, display and frequency display (/r_u-2) when it shows the scanner.
function poll() {
    var kind = serveVirtualScanner ? 2 : 1;
    var request = new XMLHttpRequest();
    request.open('GET', '/r_u-' + kind + ',M=' + sums.M + (kind === 2 ? ',P=' + sums.P + ',D=' + sums.D + ',F=' + sums.F : '') + ',md=' + metadataDelay, true);
    request.onload = function () {
        var lines = request.responseText.split('\r\n');
        var keys = ['M', 'P', 'D', 'F'];
        for (var i = 1; i < lines.length && i <= keys.length; i++) {
            if (/^\d+$/.test(lines[i])) continue;
            sums[keys[i - 1]] = checksum(lines[i]);
            if (i === 1) {
                var f = lines[i].split(',');
                setText('span6', f[0]);
                setText('span7', f[1]);
                setText('span8', (f[2] || '').split('Chr(44)').join(','));
            } else {
                images[keys[i - 1]] = lines[i];
            }
        }
        showImages();
    };
    request.onloadend = function () { setTimeout(poll, 1000); };
    request.send(null);
}

// The page's audio player plays the stream through the icecast metadata player, which shows each
// title the stream sends.
function startPlayer() {
    var audio = document.getElementById('audio_player');
    if (!audio || typeof IcecastMetadataPlayer === 'undefined') return;
    var player = new IcecastMetadataPlayer(audio.getAttribute('src'), {
        audioElement: audio,
        metadataTypes: ['icy'],
        onMetadata: function (metadata) { setText('span8', metadata.StreamTitle || ''); }
    });
    audio.addEventListener('play', function () {
        if (player.state === 'stopped') player.play();
    });
    audio.addEventListener('pause', function () {
        if (player.state === 'playing') player.stop();
    });
}

window.addEventListener('load', function () {
    var here = window.location.protocol + '//' + window.location.host + '/';
    var links = [['server_location1', here], ['server_location2', here + '?parameters']];
    for (var i = 0; i < links.length; i++) {
        var link = document.getElementById(links[i][0]);
        if (link) { link.href = links[i][1]; link.textContent = links[i][1]; }
    }
    showScanner();
    startPlayer();
    poll();
});
