// Folders and files of the web server's serve folder. The server fills in the bracketed values;
// each D.p entry is one folder: "path*size*time", its files as "name*size*time", the folder's
// total size, and the indexes of its subfolders joined by '*'.
var explorerRoot = '[SOURCE_ROOT]';
var explorerTotals = [[NUM_FILES], [NUM_DIRS], [TOT_SIZE]];
var explorerDirs = [];
var D = { p: function (entry) { explorerDirs.push(entry); } };
[DIR_DATA]

// Shows the files of folder Index with links that download them.
function explorerShow(index) {
    var entry = explorerDirs[index];
    if (!entry) return;
    var folder = entry[0].split('*')[0];
    var relative = folder.substring(explorerRoot.length).replace(/^\/+/, '');
    document.getElementById('explorer_path').textContent = '/' + relative;
    var rows = '';
    for (var i = 1; i < entry.length - 2; i++) {
        var f = entry[i].split('*');
        var href = '/' + (relative ? relative + '/' : '') + f[0];
        rows += "<tr><td><a href='" + encodeURI(href) + "' download>" + f[0] + '</a></td><td>' + f[1] + '</td><td>' + f[2] + '</td></tr>';
    }
    document.getElementById('explorer_files').innerHTML = rows;
}

// Lists every folder; the server sends the whole tree once it has read it.
function explorerFolders() {
    var links = '';
    for (var i = 0; i < explorerDirs.length; i++) {
        var folder = explorerDirs[i][0].split('*')[0];
        links += "<a href='#' onclick='explorerShow(" + i + ");return false;'>/" + folder.substring(explorerRoot.length).replace(/^\/+/, '') + '</a><br>';
    }
    document.getElementById('explorer_folders').innerHTML = links;
    document.getElementById('explorer_totals').textContent = explorerTotals[0] + ' files, ' + explorerTotals[1] + ' folders, ' + explorerTotals[2] + ' bytes';
}

window.addEventListener('load', function () {
    explorerFolders();
    explorerShow(0);
    var request = new XMLHttpRequest();
    request.open('GET', '?get_folders_files=all', true);
    request.onload = function () {
        var lines = request.responseText.split('\n');
        if (lines.length < 4) return;
        explorerTotals = [lines[0], lines[1], lines[2]];
        explorerDirs = [];
        for (var i = 3; i < lines.length; i++) {
            if (lines[i].indexOf('D.p(') === 0) eval(lines[i]);
        }
        explorerFolders();
        explorerShow(0);
    };
    request.send(null);
});
