// Stand-in for the mail server named in Dictation Studio's e-mail settings: a real SMTP server
// (the npm package smtp-server) on 127.0.0.1, that saves each message it receives, as sent, to a folder.
// usage: node server.js PORT FOLDER [USER PASSWORD [REFUSED-RECIPIENT]]
// AUTH (CRAM-MD5, LOGIN or PLAIN) takes only USER with PASSWORD; a client may also send without AUTH.
// RCPT TO the REFUSED-RECIPIENT address is answered 550. Prints "listening" once it takes connections.
const fs = require('fs');
const path = require('path');
const { SMTPServer } = require('smtp-server');

const [port, folder, user, password, refused] = process.argv.slice(2);
let count = 0;
fs.mkdirSync(folder, { recursive: true });

const server = new SMTPServer({
  authMethods: ['CRAM-MD5', 'LOGIN', 'PLAIN'],
  authOptional: true,
  allowInsecureAuth: true,
  disabledCommands: ['STARTTLS'],
  logger: false,
  onAuth(auth, session, callback) {
    const ok = auth.username === user &&
      (auth.method === 'CRAM-MD5' ? auth.validatePassword(password) : auth.password === password);
    if (!ok) return callback(new Error('Invalid username or password'));
    callback(null, { user: auth.username });
  },
  onRcptTo(address, session, callback) {
    if (refused && address.address.toLowerCase() === refused.toLowerCase()) {
      const err = new Error('Mailbox unavailable');
      err.responseCode = 550;
      return callback(err);
    }
    callback();
  },
  onData(stream, session, callback) {
    const file = path.join(folder, `${Date.now()}-${++count}.eml`);
    stream.pipe(fs.createWriteStream(file)).on('finish', () => callback());
  },
});
server.listen(Number(port), '127.0.0.1', () => console.log('listening'));
