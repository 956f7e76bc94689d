#!/usr/bin/env bash
# Prepares, in the current directory, what the 004/005 demos need to run against stubs/PacServer:
#  - a test CSD (certificate + key made here with openssl for RFC EKU9003173C9; no real one), key
#    password YOUR_KEY_PASSWORD, placed where 005's Module1 names them (C:\Users\demo\Downloads\...);
#  - the Documents folder that DLLZaltafen writes to (C:\Users\<user>\Documents\);
#  - two sealed CFDIs (issuers AAA010101AAA, as 004's Module1 asks, and EKU9003173C9, as 005's
#    Module1 cancels), sent to the stand-in's stamp service; prints "<rfc> <UUID>" for each.
# Under Mono with MONO_IOMAP=all, C:\a\b opens ./C:/a/b, but File.Exists looks for a file whose name
# is the literal text "C:\a\b": both are made (the literal one is a link).
# Use: bash preparar-pruebas.sh [url-del-PacServer]   (default http://127.0.0.1:8081; "-" makes the
# files and sealed CFDIs in pruebas-pac/ without stamping them, as the tests do)
set -euo pipefail
URL="${1:-http://127.0.0.1:8081}"
USR="$(id -un)"
CARPETA='C:/Users/demo/Downloads/CSD_EKU9003173C9'
BASE='CSD_Escuela_Kemper_Urgate_EKU9003173C9_20190617_131753'
mkdir -p "$CARPETA" "C:/Users/$USR/Documents" pruebas-pac
cd pruebas-pac
if [ ! -f csd.key.pem ]; then
  openssl genrsa -out csd.key.pem 2048 2>/dev/null
  openssl req -new -x509 -key csd.key.pem -days 1460 -sha256 -set_serial 0x3330303031303030303030353030303033343136 \
    -subj "/CN=ESCUELA KEMPER URGATE/O=ESCUELA KEMPER URGATE/x500UniqueIdentifier=EKU9003173C9/serialNumber=XAXX010101000" \
    -outform DER -out csd.cer
  openssl pkcs8 -topk8 -v1 PBE-SHA1-3DES -in csd.key.pem -outform DER -out csd.key -passout pass:YOUR_KEY_PASSWORD
fi
cd ..
cp pruebas-pac/csd.cer "$CARPETA/${BASE}s.cer"
cp pruebas-pac/csd.key "$CARPETA/${BASE}.key"
ln -sf "$CARPETA/${BASE}s.cer" "C:\\Users\\demo\\Downloads\\CSD_EKU9003173C9\\${BASE}s.cer"
ln -sf "$CARPETA/${BASE}.key" "C:\\Users\\demo\\Downloads\\CSD_EKU9003173C9\\${BASE}.key"

CER64="$(base64 -w0 pruebas-pac/csd.cer)"
for RFC in AAA010101AAA EKU9003173C9; do
  FECHA="$(date +%Y-%m-%dT%H:%M:%S)"
  CADENA="||4.0|A|1|$FECHA|01|30001000000500003416|100.00|MXN|116.00|I|01|PUE|06000|$RFC|EMISOR DE PRUEBA|601|XAXX010101000|PUBLICO EN GENERAL|06000|616|S01|01010101|1|H87|Pieza|Producto de prueba|100.00|100.00|02|100.00|002|Tasa|0.160000|16.00|100.00|002|Tasa|0.160000|16.00|16.00||"
  SELLO="$(printf '%s' "$CADENA" | openssl dgst -sha256 -sign pruebas-pac/csd.key.pem | base64 -w0)"
  cat > "pruebas-pac/cfdi-$RFC.xml" <<XML
<?xml version="1.0" encoding="UTF-8"?>
<cfdi:Comprobante xmlns:cfdi="http://www.sat.gob.mx/cfd/4" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xsi:schemaLocation="http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd" Version="4.0" Serie="A" Folio="1" Fecha="$FECHA" FormaPago="01" NoCertificado="30001000000500003416" Certificado="$CER64" SubTotal="100.00" Moneda="MXN" Total="116.00" TipoDeComprobante="I" Exportacion="01" MetodoPago="PUE" LugarExpedicion="06000" Sello="$SELLO"><cfdi:Emisor Rfc="$RFC" Nombre="EMISOR DE PRUEBA" RegimenFiscal="601"/><cfdi:Receptor Rfc="XAXX010101000" Nombre="PUBLICO EN GENERAL" DomicilioFiscalReceptor="06000" RegimenFiscalReceptor="616" UsoCFDI="S01"/><cfdi:Conceptos><cfdi:Concepto ClaveProdServ="01010101" Cantidad="1" ClaveUnidad="H87" Unidad="Pieza" Descripcion="Producto de prueba" ValorUnitario="100.00" Importe="100.00" ObjetoImp="02"><cfdi:Impuestos><cfdi:Traslados><cfdi:Traslado Base="100.00" Impuesto="002" TipoFactor="Tasa" TasaOCuota="0.160000" Importe="16.00"/></cfdi:Traslados></cfdi:Impuestos></cfdi:Concepto></cfdi:Conceptos><cfdi:Impuestos TotalImpuestosTrasladados="16.00"><cfdi:Traslados><cfdi:Traslado Base="100.00" Impuesto="002" TipoFactor="Tasa" TasaOCuota="0.160000" Importe="16.00"/></cfdi:Traslados></cfdi:Impuestos></cfdi:Comprobante>
XML
  [ "$URL" = "-" ] && continue
  XML64="$(base64 -w0 "pruebas-pac/cfdi-$RFC.xml")"
  RESP="$(curl -s -H 'Content-Type: text/xml; charset=utf-8' -H 'SOAPAction: "stamp"' --data-binary @- "$URL/servicios/soap/stamp" <<SOAP
<?xml version="1.0" encoding="utf-8"?><soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/"><soap:Body><stamp xmlns="http://facturacion.zaltafen.com/stamp"><xml>$XML64</xml><username>usuario.prueba</username><password>clave.prueba</password></stamp></soap:Body></soap:Envelope>
SOAP
)"
  UUID="$(printf '%s' "$RESP" | grep -o '<UUID[^>]*>[^<]*</UUID>' | head -1 | sed 's/<[^>]*>//g')"
  [ -n "$UUID" ] || { echo "El PacServer no timbró el CFDI de $RFC: $RESP" >&2; exit 1; }
  echo "$RFC $UUID"
done
