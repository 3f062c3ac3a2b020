// Script of the stand-in receipt portal (index.html): login, receipt type, keypad, amount and emission.
// The receipt number counts up from 1 in a cookie, so it goes on across navigations.
var monto = 0;

function el(id) { return document.getElementById(id); }

function mostrarMonto() {
  el('monto').textContent = '$ ' + String(monto).replace(/\B(?=(\d{3})+(?!\d))/g, '.');
}

el('ingresar').addEventListener('click', function () {
  if (el('rut').value === '' || el('clave').value === '') {
    el('aviso').textContent = 'Ingrese su RUT y su clave';
    return;
  }
  el('login').setAttribute('hidden', '');
  el('emision').removeAttribute('hidden');
});

el('afecta').addEventListener('click', function () { el('tipo').textContent = 'Boleta afecta'; });
el('exenta').addEventListener('click', function () { el('tipo').textContent = 'Boleta exenta'; });

var teclas = document.querySelectorAll('button.tecla');
for (var i = 0; i < teclas.length; i++) {
  (function (tecla) {
    tecla.addEventListener('click', function () {
      monto = monto * 10 + Number(tecla.textContent.trim());
      mostrarMonto();
    });
  })(teclas[i]);
}

el('borrar').addEventListener('click', function () { monto = 0; mostrarMonto(); });

el('emitir').addEventListener('click', function () {
  if (monto <= 0) { return; }
  var previo = /folio=(\d+)/.exec(document.cookie);
  var folio = (previo ? Number(previo[1]) : 0) + 1;
  document.cookie = 'folio=' + folio;
  var pdf = 'https://eboleta.s3.amazonaws.com/prod/pdf/boleta_folio' + folio + '.pdf';
  el('resultado').innerHTML = 'Emitida: Folio ' + folio + ' <a href="' + pdf + '">Ver PDF</a>';
});
